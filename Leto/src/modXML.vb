' Exports an energy performance certificate to an XML file. XML validates the certificate and
' project data through VerificaDati, asks for a destination with a save dialog, and passes an open
' UTF-8 writer to ScriviXML. ScriviXML picks the root element from bRid and from the project's
' province or region, then writes the body. When bRid is 0 it also adds the datiCalcolo block,
' whose sections TagDatiCalcolo writes in a fixed order. Every element is a plain text line
' written through the Tag overloads, so the nesting depends only on the order of the WriteLine
' calls. Data come from the certificate passed in and from the shared project Prog, whose zones
' are picked through cert.indZone.
Imports System.IO
Imports System.Text
Imports torvemex.base

Partial Module modXML
#Region "variabili"
    ''' <summary>
    ''' Module-level fields live for the whole session and are shared by every routine of this
    ''' partial module, so a value set during one export is still there for the next one.
    ''' </summary>
    Dim supOp As Double
    Dim supVe As Double
    Dim UmOp As Double
    Dim UmVe As Double
    Dim qve As Double
    Dim tipoVe As Byte
    Dim EPnrenPiemonte As Double
    Dim EPrenPiemonte As Double
#End Region

    ''' <summary>
    ''' bRid selects the output layout: 1 gives an ape2015 root, 2 gives apeDetrazioni, and 0 gives
    ''' a documento root that also carries datiCalcolo. The same value is passed to VerificaDati, so
    ''' it also decides which checks apply.
    ''' </summary>
    Public Sub XML(ByRef cert As ClsCertificato, bRid As Byte)
        ' Validation runs before the dialog opens, so incomplete data never produce an empty or
        ' partial file.
        If VerificaDati(cert, bRid) = False Then Exit Sub

        ' oggetto che permette di aprire una finestra di dialogo per salvare file
        Dim fSave As New SaveFileDialog
        With fSave
            .Filter = "File XML (*.xml)|*.xml"
            ' Whatever the dialog returns is not checked; cancelling leaves FileName empty, and
            ' the test below then skips the export.
            .ShowDialog(FrmMainLeto)
            Dim f As String = .FileName

            If f <> "" Then
                ' Passing False to UTF8Encoding writes no byte order mark, so the file starts
                ' directly with the XML declaration.
                Dim encoding As New UTF8Encoding(False)
                Dim s As StreamWriter
                ' Append is False, so an existing file with the chosen name is overwritten rather
                ' than extended.
                s = My.Computer.FileSystem.OpenTextFileWriter(f, False, encoding)

                ' The writer is closed in Finally even when ScriviXML throws. The exception then
                ' propagates past this method, so the completion message appears only after a
                ' successful write.
                Try
                    ScriviXML(s, cert, bRid)

                    s.Flush()
                Finally
                    s.Close()
                    s.Dispose()
                End Try
                s = Nothing

                MessageBox.Show("Esportazione completata")
            End If
        End With
    End Sub

    ''' <summary>
    ''' Returns False at the first missing item and otherwise True. The checks run in a fixed order:
    ''' municipality, address, cadastral data, recommendations (only when bRid &lt; 2), site
    ''' inspection, and finally emission powers (only when bRid = 0). With bMsg = False, the
    ''' messages and focus changes inside the bMsg blocks are suppressed and the result is only
    ''' returned.
    ''' </summary>
    Public Function VerificaDati(ByRef cert As ClsCertificato, bRid As Byte, Optional bMsg As Boolean = True) As Boolean
        'VERIFICO CHE SIANO STATI DEFINITI I VALORI NECESSARI PER LA RELAZIONE CON L'EDITOR
        Dim nRacc As Integer = 0

        ' An empty Istat code means no municipality is chosen. The climate form is then shown and
        ' the first child node of the project tree is selected.
        If modLeto.Prog.Clima.Istat = "" Then
            If bMsg Then
                MessageBox.Show("Selezionare il comune")
                FrmDatiAttDM.Hide()
                FrmClima.Visible = True
                FrmClima.cboComune.Focus()
                FrmMainLeto.trvProg.SelectedNode = FrmMainLeto.trvProg.Nodes(0).Nodes(0)
            End If
            Return False
        ElseIf cert.datiCert.indirEdif = "" Then
            If bMsg Then
                MessageBox.Show("Inserire l'indirizzo dell'edificio")
                FrmDatiAttDM.tabDatiCert.SelectedIndex = 1
                FrmDatiAttDM.txtIndir.Focus()
            End If
            Return False
        ElseIf (cert.datiCert.Catasto(0).foglio = "" Or cert.datiCert.Catasto(0).particella = "") Then
            If bMsg Then
                MessageBox.Show("Inserire i dati catastali")
                FrmDatiAttDM.tabDatiCert.SelectedIndex = 1
                FrmDatiAttDM.txtSezione.Focus()
            End If
            Return False

        Else
            ' For layouts 0 and 1, recommendation slots 1 through 6 are scanned, and slot 0 is
            ' never read. A slot counts as used when its intervention text is non-empty, and each
            ' used slot must have a non-zero payback time.
            If bRid < 2 Then
                For n = 1 To 6
                    If cert.datiCert.racc(n).intervento <> "" Then
                        nRacc += 1
                        If cert.datiCert.racc(n).anni = 0 Then
                            MessageBox.Show("Il tempo di ritorno deve essere maggiore di zero")
                            FrmDatiAttDM.tabDatiCert.SelectedIndex = 2
                            Return False
                        End If
                    End If
                Next
                If nRacc = 0 Then
                    MessageBox.Show("Inserire almeno una raccomandazione")
                    FrmDatiAttDM.tabDatiCert.SelectedIndex = 2
                    Return False
                ElseIf cert.Yie = 0 Then
                    MessageBox.Show("Inserire le trasmittanze periodiche delle stratigrafie")
                    Return False
                ElseIf cert.datiCert.validAPE < Now Then
                    MessageBox.Show("La data di scadenza dell'APE non deve essere antecedente alla data odierna")
                    Return False
                End If
            End If

            If cert.datiCert.bSoprall = 0 Then
                If bMsg Then
                    MessageBox.Show("Non possono essere accettati APE per cui non è stato fatto il sopralluogo")
                    FrmDatiAttDM.tabDatiCert.SelectedIndex = 3
                End If
                Return False
            ElseIf cert.datiCert.dataSoprall.Year < 1000 Then
                If bMsg Then
                    MessageBox.Show("Inserire la data del sopralluogo")
                    FrmDatiAttDM.tabDatiCert.SelectedIndex = 3
                End If
                Return False

            Else
                If bRid = 0 Then
                    ' Plants and zones use 1-based loop counters over 0-based collections.
                    ' maxImpRisc is indexed by plant and emiss by zone, so a heating plant needs a
                    ' non-zero PhiPn for every zone where its maxImpRisc entry is positive.
                    For nImp As Integer = 1 To Prog.edif.impRisc.Count
                        For nZona As Integer = 1 To Prog.edif.zoneH.Count
                            If Prog.edif.zoneH(nZona - 1).maxImpRisc(nImp - 1) > 0 Then
                                If Prog.edif.impRisc(nImp - 1).emiss(nZona - 1).PhiPn = 0 Then
                                    MessageBox.Show("Inserire la potenza di emissione dell'impianto " & Prog.edif.impRisc(nImp - 1).descr)
                                    Return False
                                End If
                            End If
                        Next
                    Next
                    For nImp As Integer = 1 To Prog.edif.impRaffr.Count
                        For nZona As Integer = 1 To Prog.edif.zoneH.Count
                            ' Cooling works the other way: a zone names its single cooling plant
                            ' through IDimpRaffr, a 1-based plant number, and that plant's
                            ' emission entry for the zone must have a non-zero PhiPn.
                            If Prog.edif.zoneH(nZona - 1).IDimpRaffr = nImp Then
                                If Prog.edif.impRaffr(nImp - 1).emiss(nZona - 1).PhiPn = 0 Then
                                    MessageBox.Show("Inserire la potenza di emissione dell'impianto " & Prog.edif.impRaffr(nImp - 1).descr)
                                    Return False
                                End If
                            End If
                        Next
                    Next
                End If

                Return True
            End If
        End If
    End Function

#Region "Scrittura XML"
    ''' <summary>
    ''' Opens the root element, calls TagApe2015, and closes the root. When bRid is 0,
    ''' TagDatiCalcolo runs before the closing tag so that datiCalcolo sits inside documento.
    ''' </summary>
    Private Sub ScriviXML(ByRef f As StreamWriter, ByRef cert As ClsCertificato, bRid As Byte)
        f.WriteLine("<?xml version='1.0' encoding='UTF-8'?>")
        f.WriteLine("<!-- XML file generato da LETO " & My.Application.Info.Version.ToString & " (http://www.produttore.example)-->")

        If bRid = 1 Then
            ' For layout 1, projects whose climate Sigla is "BZ" get a bare ape2015 root with no
            ' schema attributes.
            If prog.Clima.Sigla = "BZ" Then
                f.WriteLine("<ape2015>")
            Else
                f.WriteLine("<ape2015 xsi:noNamespaceSchemaLocation='XML%20APEx2015_v12.xsd' xmlns:xsi='http://www.w3.org/2001/XMLSchema-instance'>")
            End If
        ElseIf bRid = 2 Then
            f.WriteLine("<apeDetrazioni xsi:noNamespaceSchemaLocation='XML_APE_DETRAZIONI_v2.xsd' xmlns:xsi='http://www.w3.org/2001/XMLSchema-instance'>")
        Else
            ' Any bRid other than 1 or 2 opens a documento root. Its namespace and schema
            ' attributes depend on Clima.Regione: one variant for "PIEMONTE", a schema-less one
            ' for "FRIULI", and a default one for every other region.
            If prog.Clima.Regione = "PIEMONTE" Then
                f.WriteLine("<documento xmlns='http://www.csi.it/sicee/siceeweb/xml/xmlapecompleto2015/data' xsi:schemaLocation='http://www.csi.it/sicee/siceeweb/xml/xmlapecompleto2015/data APE2015completo-schema-v5.0.0.xsd' xmlns:xsi='http://www.w3.org/2001/XMLSchema-instance'>")
            ElseIf prog.Clima.Regione = "FRIULI" Then
                f.WriteLine("<documento xmlns:xsi='http://www.w3.org/2001/XMLSchema-instance'>")
            Else
                f.WriteLine("<documento xsi:noNamespaceSchemaLocation='APEx2015_[completo]_(v5).xsd' xmlns:xsi='http://www.w3.org/2001/XMLSchema-instance'>")
            End If
        End If


        TagApe2015(f, cert, bRid)

        ' Each branch must close the element that the matching branch above opened, so the three
        ' cases here follow the same bRid values as the opening block.
        If bRid = 0 Then
            TagDatiCalcolo(f, cert, 0)
            f.WriteLine("</documento>")
            Exit Sub

        ElseIf bRid = 1 Then
            f.WriteLine("</ape2015>")

        Else
            f.WriteLine("</apeDetrazioni>")
        End If

    End Sub

#Region "Scrittura tag"
    ''' <summary>
    ''' Integers are concatenated as they are, with no format string and no escaping.
    ''' </summary>
    Public Sub Tag(ByRef f As StreamWriter, sTag As String, iVal As Integer)
        f.WriteLine("<" & sTag & ">" & iVal & "</" & sTag & ">")
    End Sub
    ''' <summary>
    ''' The format string follows the current culture before the result is passed to
    ''' ZenvozoUtil.VirgPunto. The default format gives 16 decimals.
    ''' </summary>
    Public Sub Tag(ByRef f As StreamWriter, sTag As String, dVal As Double, Optional format As String = "0.0000000000000000")
        f.WriteLine("<" & sTag & ">" & ZenvozoUtil.VirgPunto(dVal.ToString(format)) & "</" & sTag & ">")
    End Sub
    ''' <summary>
    ''' Only string values go through ZenvozoUtil.EntitXml. Numeric values are written without
    ''' escaping.
    ''' </summary>
    Public Sub Tag(ByRef f As StreamWriter, sTag As String, sVal As String)
        ' Any string containing markup characters has to come through this overload. Writing it
        ' directly with WriteLine would not pass it through EntitXml.
        f.WriteLine("<" & sTag & ">" & ZenvozoUtil.EntitXml(sVal) & "</" & sTag & ">")
    End Sub
#End Region

    ''' <summary>
    ''' Each section writes its own opening and closing tags, so the call order here is the element
    ''' order in the file. bER is forwarded only to the sections that take it.
    ''' </summary>
    Public Sub TagDatiCalcolo(ByRef f As StreamWriter, ByRef cert As ClsCertificato, bER As Byte)
        f.WriteLine("<datiCalcolo>")

        TagInfoCalc(f, bER)
        TagDatiGenerali(f)

        TagFabbricato(f, cert, bER)
        TagImpianti(f, cert)
        TagZone(f, cert, bER)
        TagAltriAmbientiConfinanti(f)
        TagComponenti(f, bER)
        TagRisultatiCalcolo(f, cert)

        f.WriteLine("</datiCalcolo>")

    End Sub

    ''' <summary>
    ''' Writes indices 1 through 12 and never writes element 0, so the array must reach index 12.
    ''' Each value gets one decimal; for example 12.34 becomes 12.3, shown with a point once
    ''' VirgPunto has run.
    ''' </summary>
    Private Sub TagValoriMensili(ByRef f As StreamWriter, ByRef valore() As Double)
        For mm = 1 To 12
            Tag(f, "valore", valore(mm), "0.0")
        Next
    End Sub

    ''' <summary>
    ''' For each season, the start is the earliest month and day among the certificate's zones and
    ''' the end is the latest. A later month always replaces the running value, while an equal month
    ''' only updates the day.
    ''' </summary>
    Private Sub TagPeriodo(ByRef f As StreamWriter, ByRef cert As ClsCertificato)
        f.WriteLine("<periodo>")
        f.WriteLine("<periodoRiscaldamento>")

        ' Starting from 31 December means any zone's start date wins. If cert.indZone is empty,
        ' the start is written as "31 12" and the end as "01 01".
        Dim gg As Integer = 31
        Dim mm As Integer = 12
        For Each indZona As Integer In cert.indZone
            With Prog.edif.zoneH(indZona - 1)
                If .RiscMeseIniImp < mm Then
                    mm = .RiscMeseIniImp
                    gg = .RiscGiornoIniImp
                ElseIf .RiscMeseIniImp = mm Then
                    If .RiscGiornoIniImp < gg Then gg = .RiscGiornoIniImp
                End If
            End With
        Next
        Dim data As String
        ' Days and months are padded to two digits and separated by a space. For example, day 5 of
        ' month 3 becomes "05 03".
        If gg > 9 Then
            data = gg & " "
        Else
            data = "0" & gg & " "
        End If
        If mm > 9 Then
            data &= mm
        Else
            data &= "0" & mm
        End If
        Tag(f, "inizio", data)


        ' The end search starts from 1 January so that any zone's end date replaces it. For
        ' example, zones ending on 15 April and on 30 April give "30 04".
        gg = 1
        mm = 1

        For Each indZona As Integer In cert.indZone
            With Prog.edif.zoneH(indZona - 1)
                If .RiscMeseFinImp > mm Then
                    mm = .RiscMeseFinImp
                    gg = .RiscGiornoFinImp
                ElseIf .RiscMeseFinImp = mm Then
                    If .RiscGiornoFinImp > gg Then gg = .RiscGiornoFinImp
                End If
            End With
        Next
        If gg > 9 Then
            data = gg & " "
        Else
            data = "0" & gg & " "
        End If
        If mm > 9 Then
            data &= mm
        Else
            data &= "0" & mm
        End If
        Tag(f, "fine", data)

        f.WriteLine("</periodoRiscaldamento>")
        f.WriteLine("<periodoRaffrescamento>")

        ' The cooling period repeats the heating logic on the Raffr fields. The day and month
        ' variables are reset first because they still hold the heating end date.
        mm = 12
        gg = 31
        For Each indZona As Integer In cert.indZone
            With Prog.edif.zoneH(indZona - 1)
                If .RaffrMeseIniImp < mm Then
                    mm = .RaffrMeseIniImp
                    gg = .RaffrGiornoIniImp
                ElseIf .RaffrMeseIniImp = mm Then
                    If .RaffrGiornoIniImp < gg Then gg = .RaffrGiornoIniImp
                End If
            End With
        Next
        If gg > 9 Then
            data = gg & " "
        Else
            data = "0" & gg & " "
        End If
        If mm > 9 Then
            data &= mm
        Else
            data &= "0" & mm
        End If
        Tag(f, "inizio", data)

        gg = 1
        mm = 1
        For Each indZona As Integer In cert.indZone
            With Prog.edif.zoneH(indZona - 1)
                If .RaffrMeseFinImp > mm Then
                    mm = .RaffrMeseFinImp
                    gg = .RaffrGiornoFinImp
                ElseIf .RaffrMeseFinImp = mm Then
                    If .RaffrGiornoFinImp > gg Then gg = .RaffrGiornoFinImp
                End If
            End With
        Next
        If gg > 9 Then
            data = gg & " "
        Else
            data = "0" & gg & " "
        End If
        If mm > 9 Then
            data &= mm
        Else
            data &= "0" & mm
        End If
        Tag(f, "fine", data)

        f.WriteLine("</periodoRaffrescamento>")

        f.WriteLine("</periodo>")
    End Sub
    ''' <summary>
    ''' Writes the reference values taken from the certificate's Class fields, in the same element
    ''' layout as TagIndiciPrestazione and TagEdificioRiferimentoRM. The outer EP element holds
    ''' three groups, EP, EPr and EPnr, each listing the same seven keys. EPgl carries the overall
    ''' figure for each group.
    ''' </summary>
    Private Sub TagEdificioRiferimentoCL(ByRef f As StreamWriter, ByRef cert As ClsCertificato)
        f.WriteLine("<edificioRiferimentoCL>")
        With cert
            Tag(f, "Qh", .QHndClass, "0.00")
            Tag(f, "Qc", .QCndClass, "0.00")
            Tag(f, "EPhnd", .EPHndClass, "0.0000")
            Tag(f, "EPcnd", .EPCndClass, "0.0000")

            ' Two EP tags are opened back to back. The first one is closed only after the EPnr
            ' group, so it encloses all three groups.
            f.WriteLine("<EP>")
            f.WriteLine("<EP>")
            Tag(f, "EPh", .EPHclass, "0.0000")
            Tag(f, "EPc", .EPCclass, "0.0000")
            Tag(f, "EPw", .EPWclass, "0.0000")
            Tag(f, "EPv", .EPVclass, "0.0000")
            Tag(f, "EPl", .EPLclass, "0.0000")
            Tag(f, "EPt", .EPTclass, "0.0000")
            Tag(f, "EPgl", .EPtotClass, "0.0000")
            f.WriteLine("</EP>")

            f.WriteLine("<EPr>")
            Tag(f, "EPh", .EPHrenClass, "0.0000")
            Tag(f, "EPc", .EPCrenClass, "0.0000")
            Tag(f, "EPw", .EPWrenClass, "0.0000")
            Tag(f, "EPv", .EPVrenClass, "0.0000")
            Tag(f, "EPl", .EPLrenClass, "0.0000")
            Tag(f, "EPt", .EPTrenClass, "0.0000")
            Tag(f, "EPgl", .EPrenClass, "0.0000")
            f.WriteLine("</EPr>")

            f.WriteLine("<EPnr>")
            Tag(f, "EPh", .EPHnrenClass, "0.0000")
            Tag(f, "EPc", .EPCnrenClass, "0.0000")
            Tag(f, "EPw", .EPWnrenClass, "0.0000")
            Tag(f, "EPv", .EPVnrenClass, "0.0000")
            Tag(f, "EPl", .EPLnrenClass, "0.0000")
            Tag(f, "EPt", .EPTnrenClass, "0.0000")
            Tag(f, "EPgl", .EPnrenClass, "0.0000")
            f.WriteLine("</EPnr>")
            f.WriteLine("</EP>")

            ' Efficiencies and CO2 figures follow the energy groups, with four and three decimals
            ' respectively.
            Tag(f, "ETAh", .etaHglClass, "0.0000")
            Tag(f, "ETAc", .etaCglClass, "0.0000")
            Tag(f, "ETAw", .etaWglClass, "0.0000")

            f.WriteLine("<emissioniCO2>")
            Tag(f, "CO2h", .CO2Hclass, "0.000")
            Tag(f, "CO2c", .CO2Cclass, "0.000")
            Tag(f, "CO2w", .CO2Wclass, "0.000")
            Tag(f, "CO2v", .CO2Vclass, "0.000")
            Tag(f, "CO2l", .CO2Lclass, "0.000")
            Tag(f, "CO2t", .CO2Tclass, "0.000")
            f.WriteLine("</emissioniCO2>")

        End With

        f.WriteLine("</edificioRiferimentoCL>")
    End Sub
    ''' <summary>
    ''' Same structure as TagEdificioRiferimentoCL, but reads the Rif fields of the certificate.
    ''' </summary>
    Private Sub TagEdificioRiferimentoRM(ByRef f As StreamWriter, ByRef cert As ClsCertificato)
        f.WriteLine("<edificioRiferimentoRM>")
        With cert
            Tag(f, "Qh", .QHndRif, "0.00")
            Tag(f, "Qc", .QCndRif, "0.00")
            Tag(f, "EPhnd", .EPHndRif, "0.0000")
            Tag(f, "EPcnd", .EPCndRif, "0.0000")

            f.WriteLine("<EP>")
            f.WriteLine("<EP>")
            Tag(f, "EPh", .EPHrif, "0.0000")
            Tag(f, "EPc", .EPCrif, "0.0000")
            Tag(f, "EPw", .EPWrif, "0.0000")
            Tag(f, "EPv", .EPVrif, "0.0000")
            Tag(f, "EPl", .EPLrif, "0.0000")
            Tag(f, "EPt", .EPTrif, "0.0000")
            Tag(f, "EPgl", .EPtotRif, "0.0000")
            f.WriteLine("</EP>")

            f.WriteLine("<EPr>")
            Tag(f, "EPh", .EPHrenRif, "0.0000")
            Tag(f, "EPc", .EPCrenRif, "0.0000")
            Tag(f, "EPw", .EPWrenRif, "0.0000")
            Tag(f, "EPv", .EPVrenRif, "0.0000")
            Tag(f, "EPl", .EPLrenRif, "0.0000")
            Tag(f, "EPt", .EPTrenRif, "0.0000")
            Tag(f, "EPgl", .EPrenRif, "0.0000")
            f.WriteLine("</EPr>")

            f.WriteLine("<EPnr>")
            Tag(f, "EPh", .EPHnrenRif, "0.0000")
            Tag(f, "EPc", .EPCnrenRif, "0.0000")
            Tag(f, "EPw", .EPWnrenRif, "0.0000")
            Tag(f, "EPv", .EPVnrenRif, "0.0000")
            Tag(f, "EPl", .EPLnrenRif, "0.0000")
            Tag(f, "EPt", .EPTnrenRif, "0.0000")
            Tag(f, "EPgl", .EPnrenRif, "0.0000")
            f.WriteLine("</EPnr>")
            f.WriteLine("</EP>")

            Tag(f, "ETAh", .etaHglRif, "0.0000")
            Tag(f, "ETAc", .etaCglRif, "0.0000")
            Tag(f, "ETAw", .etaWglRif, "0.0000")

            f.WriteLine("<emissioniCO2>")
            Tag(f, "CO2h", .CO2Hrif, "0.000")
            Tag(f, "CO2c", .CO2Crif, "0.000")
            Tag(f, "CO2w", .CO2Wrif, "0.000")
            Tag(f, "CO2v", .CO2Vrif, "0.000")
            Tag(f, "CO2l", .CO2Lrif, "0.000")
            Tag(f, "CO2t", .CO2Trif, "0.000")
            f.WriteLine("</emissioniCO2>")

        End With

        f.WriteLine("</edificioRiferimentoRM>")
    End Sub
    ''' <summary>
    ''' Writes the SPF only when a heat pump is found. It also writes the total Cm, the air changes
    ''' and the S/V ratio for the certificate's zones.
    ''' </summary>
    Private Sub TagRisultatiGenerali(ByRef f As StreamWriter, ByRef cert As ClsCertificato)
        f.WriteLine("<risultatiGenerali>")

        'SPF della pompa di calore
        Dim bT As Byte = 0
        Dim cop As Double
        Dim indZona As Integer
        Dim indImp As Integer = 0
        Dim zona As ClsZona
        Dim imp As ClsImpianto

        ' A heating plant that serves none of the certificate's zones is skipped, and the search
        ' continues with the later heating plants.
        For i As Integer = 1 To Prog.edif.impRisc.Count
            indImp = 0
            For Each indZona In cert.indZone
                zona = Prog.edif.zoneH(indZona - 1)
                If zona.maxImpRisc(i - 1) > 0 Then
                    indImp = i
                    Exit For
                End If
            Next
            If indImp > 0 Then
                imp = Prog.edif.impRisc(indImp - 1)
                For Each gen As ClsGeneratore In imp.generazione.generatori
                    If gen.CatGen = ClsGeneratore.EnumCatGen.PompaCalore Then  'se pompa di calore
                        bT = 1
                        ' The generator is cast by plant type: ClsPompaH for heating, ClsPompaC
                        ' for cooling, and ClsPompaH again for hot water. Its COPm is then written
                        ' as SPF.
                        cop = CType(gen, ClsPompaH).COPm
                        Exit For
                    End If
                Next
            Else    'se non ha impianto di riscaldamento
                Continue For
            End If
            If bT = 1 Then Exit For
        Next

        'cerco pompa di calore impianto di raffrescamento
        If bT = 0 Then
            'determino primo impianto di raffrescamento indicato per il calcolo
            For i As Integer = 1 To Prog.edif.impRaffr.Count
                indImp = 0
                For Each indZona In cert.indZone
                    zona = Prog.edif.zoneH(indZona - 1)
                    ' A cooling or hot-water plant counts as serving a zone only when the zone's
                    ' IDimpRaffr or IDimpAcs equals the plant's 1-based number.
                    If zona.IDimpRaffr = i Then
                        indImp = i
                        Exit For
                    End If
                Next
                If indImp > 0 Then
                    imp = Prog.edif.impRaffr(indImp - 1)
                    For Each gen As ClsGeneratore In imp.generazione.generatori
                        If gen.CatGen = ClsGeneratore.EnumCatGen.PompaCalore Then  'se pompa di calore
                            bT = 1
                            cop = CType(gen, ClsPompaC).COPm
                            Exit For
                        End If
                    Next
                Else    'se non ha impianto di raffrescamento
                    Continue For
                End If
                If bT = 1 Then Exit For
            Next
        End If

        'cerco pompa di calore impianto di ACS
        If bT = 0 Then
            'determino primo impianto di ACS indicato per il calcolo
            For i As Integer = 1 To Prog.edif.impAcs.Count
                indImp = 0
                For Each indZona In cert.indZone
                    zona = Prog.edif.zoneH(indZona - 1)
                    If zona.IDimpAcs = i Then
                        indImp = i
                        Exit For
                    End If
                Next

                If indImp > 0 Then
                    imp = Prog.edif.impAcs(indImp - 1)
                    For Each gen As ClsGeneratore In imp.generazione.generatori
                        If gen.CatGen = ClsGeneratore.EnumCatGen.PompaCalore Then  'se pompa di calore
                            bT = 1
                            cop = CType(gen, ClsPompaH).COPm
                            Exit For
                        End If
                    Next
                Else    'se non ha impianto di acs
                    Continue For
                End If
                If bT = 1 Then Exit For
            Next
        End If

        If bT = 1 Then Tag(f, "SPF", cop, "0.00")

        Dim Cm As Double
        Dim NV As Double
        Dim Vol As Double
        ' Cm is the plain sum of the zones' C values. NV adds 3600 times each zone's reference
        ' ventilation flow and is then divided by the summed net volume.
        For Each indZona In cert.indZone
            With Prog.edif.zoneH(indZona - 1)
                Cm += .C
                NV += 3600 * .vent.QveRif
                Vol += .VolN
            End With
        Next
        ' For example, zone flows of 0.02 and 0.03 give 3600 × 0.05 = 180. With a total volume of
        ' 600 this becomes 0.30. When the volume is zero, no division happens and the raw sum is
        ' written.
        If Vol > 0 Then NV /= Vol
        Tag(f, "Cm", Cm, "0.00")

        Tag(f, "ricambiAria", NV, "0.00")

        Tag(f, "rapportoSV", cert.SV, "0.0000")

        f.WriteLine("</risultatiGenerali>")
    End Sub

    ''' <summary>
    ''' Writes the class, the NZEB flag, the needs, the three EP groups of the actual building, the
    ''' efficiencies, HT and Asol. The EP groups use the same layout as the reference-building
    ''' sections.
    ''' </summary>
    Private Sub TagIndiciPrestazione(ByRef f As StreamWriter, ByRef cert As ClsCertificato)
        f.WriteLine("<indiciPrestazione>")

        With cert
            Tag(f, "classe", .classe)

            ' Only a BnZeb value of 2 writes "true"; every other value writes "false".
            If .BnZeb = 2 Then
                Tag(f, "NZEB", "true")
            Else
                Tag(f, "NZEB", "false")
            End If

            Tag(f, "EPhnd", .EPHnd, "0.0000")
            Tag(f, "EPcnd", .EPCnd, "0.0000")

            f.WriteLine("<EP>")
            ' As in the reference sections, the first EP is closed only after EPnr, so it wraps
            ' the EP, EPr and EPnr groups.
            f.WriteLine("<EP>")
            Tag(f, "EPh", .EPH, "0.0000")
            Tag(f, "EPc", .EPC, "0.0000")
            Tag(f, "EPw", .EPW, "0.0000")
            Tag(f, "EPv", .EPV, "0.0000")
            Tag(f, "EPl", .EPL, "0.0000")
            Tag(f, "EPt", .EPT, "0.0000")
            Tag(f, "EPgl", .EPtot, "0.0000")
            f.WriteLine("</EP>")

            f.WriteLine("<EPr>")
            Tag(f, "EPh", .EPHren, "0.0000")
            Tag(f, "EPc", .EPCren, "0.0000")
            Tag(f, "EPw", .EPWren, "0.0000")
            Tag(f, "EPv", .EPVren, "0.0000")
            Tag(f, "EPl", .EPLren, "0.0000")
            Tag(f, "EPt", .EPTren, "0.0000")
            Tag(f, "EPgl", .EPren, "0.0000")
            f.WriteLine("</EPr>")

            f.WriteLine("<EPnr>")
            Tag(f, "EPh", .EPHnren, "0.0000")
            Tag(f, "EPc", .EPCnren, "0.0000")
            Tag(f, "EPw", .EPWnren, "0.0000")
            Tag(f, "EPv", .EPVnren, "0.0000")
            Tag(f, "EPl", .EPLnren, "0.0000")
            Tag(f, "EPt", .EPTnren, "0.0000")
            Tag(f, "EPgl", .EPnren, "0.0000")
            f.WriteLine("</EPnr>")
            f.WriteLine("</EP>")

            Tag(f, "ETAh", .EtaHgl, "0.0000")
            Tag(f, "ETAc", .EtaCgl, "0.0000")
            Tag(f, "ETAw", .EtaWgl, "0.0000")

            Tag(f, "HT", .H1T, "0.00")

            Tag(f, "Asol", .AsolEst, "0.00")
        End With

        f.WriteLine("</indiciPrestazione>")
    End Sub

    ''' <summary>
    ''' Writes six CO2 figures with three decimals each. The total uses cert.CO2 rather than a field
    ''' named like the others.
    ''' </summary>
    Private Sub TagEmissioniCO2(ByRef f As StreamWriter, ByRef cert As ClsCertificato)
        f.WriteLine("<emissioniCO2>")

        With cert
            Tag(f, "CO2h", .CO2h, "0.000")
            Tag(f, "CO2c", .CO2c, "0.000")
            Tag(f, "CO2w", .CO2w, "0.000")
            Tag(f, "CO2v", .CO2v, "0.000")
            Tag(f, "CO2l", .CO2l, "0.000")
            Tag(f, "CO2t", .CO2, "0.000")
        End With

        f.WriteLine("</emissioniCO2>")
    End Sub

    ''' <summary>
    ''' The certificate holds renewable shares as fractions, and they are multiplied by 100 to be
    ''' written as percentages with two decimals. For example, a QRH of 0.4567 is written as 45.67.
    ''' </summary>
    Private Sub TagPercentualiFontiRinnovabili(ByRef f As StreamWriter, ByRef cert As ClsCertificato)
        f.WriteLine("<percentualiFontiRinnovabili>")

        With cert
            Tag(f, "riscaldamento", .QRH * 100, "0.00")
            Tag(f, "raffrescamento", .QRC * 100, "0.00")
            Tag(f, "acs", .QRW * 100, "0.00")
            Tag(f, "riscaldamentoACS", .QRHW * 100, "0.00")
            ' QR28 is written under riscaldamentoRaffrescamentoAcs, the share for heating, cooling
            ' and hot water taken together.
            Tag(f, "riscaldamentoRaffrescamentoAcs", .QR28 * 100, "0.00")
        End With

        f.WriteLine("</percentualiFontiRinnovabili>")

    End Sub

#End Region

End Module
