' Collects shared helpers. Most functions turn a numeric or letter code into an Italian label,
' covering class labels A4 to G, fuels, generators, emitters, envelope elements, zones, uses and
' lift types; most of them return an empty string for codes they do not list. FpStd and QRlim
' return numbers instead. Three routines copy a ClsEmissione into WinForms controls. NomeGen and
' NomeImp build an unused name of the form base(n), and SelCircTheta maps a flat circuit number
' onto the air-circuit lists of a plant in impRisc. Shared state is the project reached through
' Prog, the connections connLeto and ZenvozoIO.connUte (which must be open before StipoReg, or
' NomeGen with bArch 1, runs) and the public arrays fPr and fPnr.
Imports torvemex.base

Module modLeto

    '***** FUNZIONI GRAFICHE *****

    Public Enum EmissCatRisc
        ''' <summary>
        ''' Values run from 0 to 8, nine entries, one below the one-based indexes 1 to 9 that
        ''' SnomeEmiss names for heating emitters. CaricaTermEmiss applies the same offset when it
        ''' subtracts 1 from IDcat to get a list position.
        ''' </summary>
        RAD = 0
        VEN = 1
        TER = 2
        BOC = 3
        PAN = 4
        INR = 5
        GEN = 6
        AER = 7
        STR = 8
    End Enum
    Public Enum EmissCatRaffr
        ''' <summary>
        ''' Five values, 0 to 4, one below the one-based indexes 1 to 5 that SnomeEmiss uses for
        ''' cooling emitters.
        ''' </summary>
        VEN = 0
        SPL = 1
        ARM = 2
        BOC = 3
        PAN = 4
    End Enum
    ''' <summary>Service codes of plants (bServizio): 0 heating, 1 hot water, 3 cooling.</summary>
    Public Enum TipoImpianto
        iRiscaldamento = 0
        iAcquaCalda = 1
        iRaffrescamento = 3
    End Enum
    Public Enum Servizio
        ''' <summary>
        ''' frigo and RAFFR both hold 3, so either name compares equal to the cooling code. The
        ''' codes 0, 1 and 3 are the same ones NomeGen reads as bServ when it chooses the heating,
        ''' hot-water or cooling generator list.
        ''' </summary>
        risc = 0
        acs = 1
        frigo = 3
        RAFFR = 3
    End Enum
    ''' <summary>Generator categories (CatGen) by energy carrier; 4 is cogeneration.</summary>
    Public Enum CatEnergia
        serCO = 4
    End Enum
    ''' <summary>Zone uses (DestUso) that keep one sub-zone as large as the zone: 1 residential, 18 industrial.</summary>
    Public Enum E_Uso
        Servizi = 1
        AltriUsi = 18
    End Enum
    ''' <summary>Zone types (ClsZona.Tipo): 0 heated, then the unheated kinds of StipoZona.</summary>
    Public Enum TipoZonaEn
        riscaldata = 0
    End Enum
    Public Enum TIPO_ZONA
        ''' <summary>
        ''' The values 1 to 5 are the indexes StipoZona turns into labels. Code 0 belongs to
        ''' TipoZonaEn.riscaldata and gets no label here.
        ''' </summary>
        INTERRATO = 1
        SERRA = 2
        ALTRA = 3
        SOTTOTETTO = 4
        CIRCOLAZIONE = 5
    End Enum
    ''' <summary>Unheated zone whose ground floor is stored (basement, ClsZona.Tipo 1).</summary>
    Public Enum enClasseAmb
        HeatedGarage = 1
    End Enum
    ''' <summary>ClsDatiCert.tipoCert of the conventional (Superbonus) certificate: 10 before, 11 after the works.</summary>
    Public Enum tipocertificazione
        convenzionale = 10
    End Enum
    Public Sub CaricaTermEmiss(ByRef emiss As ClsEmissione, ByRef txtDescr As TextBox, _
                                      ByRef cboEmiss As ComboBox, ByRef cboTipo As ComboBox, _
                                      ByRef txtThetaF As TextBox, ByRef txtThetaR As TextBox, _
                                      ByRef txtPhi As TextBox, ByRef txtN As TextBox, ByRef txtB As TextBox, _
                                      ByRef chkRifl As CheckBox)

        ' Waux is read into a local before any other property is touched and is written back as
        ' the last step, so the object leaves this routine with the Waux value it had on entry.
        Dim Waux As Double
        txtDescr.Text = emiss.descr
        Waux = emiss.Waux
        'category riscald
        Try
            ' Each list position is one less than the stored one-based code. A code of 0 gives -1,
            ' which clears the selection without error. A code past the end of the list throws
            ' ArgumentOutOfRangeException, which the Catch swallows; in that case cboTipo is not
            ' set either, because its assignment comes after.
            cboEmiss.SelectedIndex = emiss.IDcat - 1
            cboTipo.SelectedIndex = emiss.Btipo - 1
        Catch ex As Exception
            'IDcat non definito
        End Try
        ' These values use the default Double.ToString, so the current culture's decimal separator
        ' appears in the text boxes.
        txtThetaF.Text = emiss.ThetaWFdes.ToString
        txtThetaR.Text = emiss.ThetaWRdes.ToString
        txtPhi.Text = emiss.PhiPn.ToString
        txtN.Text = emiss.N.ToString
        txtB.Text = emiss.B.ToString
        ' Only a stored 1 ticks the box; 0 or any other value leaves it clear.
        If emiss.Brifl = 1 Then chkRifl.Checked = True Else chkRifl.Checked = False
        emiss.Waux = Waux
    End Sub
    Public Sub CaricaPannEmiss(ByRef emiss As ClsEmissione, ByRef chkBdisacc As CheckBox, _
                                      ByRef chkBdisp As CheckBox, ByRef txtUint As TextBox, _
                                      ByRef txtUest As TextBox, ByRef txtFemb As TextBox)

        Dim Femb As Double
        ' Both check boxes follow the same rule: only a stored 1 ticks them.
        chkBdisacc.Checked = (emiss.BpannDisacc = 1)
        chkBdisp.Checked = (emiss.BpannDisp = 1)
        ' Femb follows the same save-and-restore pattern as Waux in CaricaTermEmiss: it is read
        ' first and written back after the other properties have been read.
        Femb = emiss.Femb
        txtUint.Text = emiss.Uint.ToString
        txtUest.Text = emiss.Uest.ToString
        emiss.Femb = Femb
        ' Unlike the other fields, Femb is shown with exactly three decimals. For example 0.85 is
        ' shown as 0.850, with the culture's decimal separator.
        txtFemb.Text = emiss.Femb.ToString("0.000")
    End Sub
    Public Sub CaricaAuxEmiss(ByRef emiss As ClsEmissione, ByRef cboVent As ComboBox, _
                                     ByRef cboGen As ComboBox, ByRef txtWaux As TextBox, _
                                     ByRef chkBfunz As CheckBox)
        ' Waux is read before either combo box is changed, and the text box shows that saved
        ' value.
        Dim waux As Double
        waux = emiss.Waux
        ' IndAux packs two lists into one code: below 10 it is a one-based position in cboVent,
        ' from 10 up it is offset by 11 in cboGen. For example, 3 selects cboVent item 2, 12
        ' selects cboGen item 1, and 10 gives -1, which clears cboGen. Only one combo is set and
        ' the other keeps its current selection. A position outside a list throws, since there is
        ' no Try here.
        If emiss.IndAux < 10 Then
            'bocchette ventilazione servita
            cboVent.SelectedIndex = emiss.IndAux - 1
        Else
            'generatori ausiliari
            cboGen.SelectedIndex = emiss.IndAux - 11
        End If
        'resto
        txtWaux.Text = waux.ToString
        ' Only a stored 1 ticks the box.
        chkBfunz.Checked = (emiss.Bfunz = 1)
    End Sub
    ''' <summary>
    ''' Returns the first name of the form base(n), trying n = 1, 2, 3 and so on, that is not
    ''' already in use. Existing names come from the project's generator list for the service when
    ''' bArch is 0, or from the generatori table when bArch is 1.
    ''' </summary>
    Public Function NomeGen(ByVal base As String, ByVal bServ As Integer, ByVal bArch As Byte) As String

        Dim i As Integer = 0
        Dim flag As Boolean = True
        Dim genEsist As ClsGeneratore
        Dim albero As List(Of ClsGeneratore)

        ' This starting value is always replaced, because the loop below runs at least once. The
        ' result therefore always ends with a bracketed number.
        NomeGen = base

        'aggiunto 06/09/2019 per autonumerazione
        If base.EndsWith(")") AndAlso Char.IsDigit(base.Substring(base.Length - 2)) Then
            base = base.Substring(0, base.Length - 3)
            If base.EndsWith("(") Then
                base = base.Substring(0, base.Length - 1)
            End If
        End If

        ' For any bArch other than 0 the list stays empty. With bArch 1 the database check below
        ' is used instead; any other value ends the search at the first candidate, base(1).
        albero = New List(Of ClsGeneratore)
        Select Case bArch
            Case 0
                ' bServ 1 selects the hot-water generators and 3 the cooling ones. Every other
                ' value, including 0, selects the heating ones.
                Select Case bServ
                    Case 1
                        albero = Prog.edif.GenAcs
                    Case 3
                        albero = Prog.edif.GenRaffr
                    Case Else
                        albero = Prog.edif.GenRisc
                End Select
        End Select

        Dim cmd As SQLite.SQLiteCommand
        ' The command is created on ZenvozoIO.connUte for every bArch, though only bArch 1
        ' executes it. ExecuteReader requires that connection to be open.
        cmd = New SQLite.SQLiteCommand("", ZenvozoIO.connUte)

        ' The search returns the lowest free number, not one above the highest. With Gen(2)
        ' present and Gen(1) absent the result is Gen(1); with Gen(1) and Gen(2) both present it
        ' is Gen(3).
        While flag
            i = i + 1
            NomeGen = base & "(" & i & ")"
            ' flag is cleared for each new candidate and set again only when a clash is found, and
            ' that is what ends the loop.
            flag = False
            ' With bArch 1 each candidate is checked against the descr column of the generatori
            ' table on ZenvozoIO.connUte, with one query per candidate. Parameters are cleared so
            ' that only the current name is bound.
            If bArch = 1 Then
                cmd.CommandText = "SELECT * FROM generatori WHERE descr=@descr"
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@descr", NomeGen)
                Dim rid As SQLite.SQLiteDataReader = cmd.ExecuteReader
                If rid.HasRows Then flag = True
                ' The reader is closed before the next candidate executes the same command again.
                rid.Close()
            Else
                For Each genEsist In albero
                    ' One clash is enough to reject the candidate, so Exit For stops the scan
                    ' there.
                    If genEsist.descr = NomeGen Then
                        flag = True
                        Exit For
                    End If
                Next
            End If
        End While

    End Function
    ''' <summary>
    ''' Maps 0 to 9 onto the ten labels A4, A3, A2, A1, B, C, D, E, F and G; any other index returns
    ''' "". CalcIndClasse reverses this with a +1 offset, so CalcIndClasse(Sclasse(4)) is 5, for
    ''' "B".
    ''' </summary>
    Public Function Sclasse(ByVal Index As Integer) As String
        Sclasse = ""
        Select Case Index
            Case 0
                Sclasse = "A4"
            Case 1
                Sclasse = "A3"
            Case 2
                Sclasse = "A2"
            Case 3
                Sclasse = "A1"
            Case 4
                Sclasse = "B"
            Case 5
                Sclasse = "C"
            Case 6
                Sclasse = "D"
            Case 7
                Sclasse = "E"
            Case 8
                Sclasse = "F"
            Case 9
                Sclasse = "G"
        End Select
    End Function
    ''' <summary>
    ''' Uses the same numbering scheme as NomeGen, but clashes are looked for only among
    ''' Prog.edif.impRaffr, whatever plant is being named. With an empty list the result is base(1).
    ''' </summary>
    Public Function NomeImp(ByVal base As String) As String

        Dim i As Integer = 0
        Dim flag As Boolean = True
        Dim impEsist As ClsImpianto
        NomeImp = base

        ' Uses the same suffix test as NomeGen: the last two characters become the Char just
        ' before ')'. One- and two-digit suffixes are removed, so Imp(7) and Imp(12) both restart
        ' from Imp.
        If base.EndsWith(")") AndAlso Char.IsDigit(base.Substring(base.Length - 2)) Then
            'eliminiamo il numero in parentesi
            base = base.Substring(0, base.Length - 3)
            If base.EndsWith("(") Then
                'eliminiamo la parentesi aperta
                base = base.Substring(0, base.Length - 1)
            End If
        End If

        Do While flag
            i = i + 1
            NomeImp = base & "(" & i & ")"
            flag = False
            ' The scan restarts from the first plant for every candidate, so the work grows with
            ' both the list size and the number of names already taken.
            For Each impEsist In Prog.edif.impRaffr
                If impEsist.descr = NomeImp Then
                    flag = True
                    Exit For
                End If
            Next impEsist
        Loop

    End Function
    ''' <summary>
    ''' Maps the one-letter lift code to its description. Any other letter, an empty string or
    ''' Nothing falls to Case Else and returns "".
    ''' </summary>
    Public Function Strasp(ByVal ti As String) As String
        Select Case ti
            Case "A"
                Strasp = "ascensore"
            Case "H"
                Strasp = "montascale/piattaforma elevatrice"
            Case "G"
                Strasp = "montacarichi/montauto"
            Case "S"
                Strasp = "scala mobile"
            Case "M"
                Strasp = "marciapiede mobile"
            Case Else
                Strasp = ""
        End Select
    End Function
    ''' <summary>
    ''' Set once, when the module is first used, from Item2 of the first combustibili entry. Later
    ''' changes to that entry are not seen here. If the read fails, the failure surfaces as a
    ''' TypeInitializationException on the first use of the module.
    ''' </summary>
    Public kCO2el As Double = ZenvozoStringhe.combustibili(0).Item2
    ''' <summary>
    ''' Typed view of ZenvozoIO.Prog. The getter throws InvalidCastException if that object is not
    ''' a ClsProgLeto. The setter replaces the shared project for every user of ZenvozoIO.
    ''' </summary>
    Public Property Prog As ClsProgLeto
        Get
            Return CType(ZenvozoIO.Prog, ClsProgLeto)
        End Get
        Set(value As ClsProgLeto)
            ZenvozoIO.Prog = value
        End Set
    End Property
    '*** Classe impianto risc
    Public fPr(10) As Double    'fattore prest. energ. di rif.
    Public fPnr(10) As Double   'fatt. prest. energ. non rinn.
    '*** END Classe impianto risc
    Public Function StipoMod(ByVal Index As Integer) As String
        Select Case Index
            Case 1
                StipoMod = "Silicio monocristallino"
            Case 2
                StipoMod = "Silicio multicristallino"
            Case 3
                StipoMod = "Film sottile di silicio amorfo"
            Case 4
                StipoMod = "Altri strati di film sottile"
            Case 5
                StipoMod = "Film sottile di diseleniuro-indio-rame-gallio (CIGS)"
            Case 6
                StipoMod = "Film sottile di telluro di cadmio (CdTe)"
            Case Else
                StipoMod = ""
        End Select
    End Function
    ''' <summary>
    ''' Only indexes 1 to 3 have a label; anything else returns "".
    ''' </summary>
    Public Function StipoVent(ByVal Index As Integer) As String
        Select Case Index
            Case 1
                StipoVent = "Moduli non ventilati"
            Case 2
                StipoVent = "Moduli moderatamente ventilati"
            Case 3
                StipoVent = "Moduli molto ventilati o con ventilazione forzata"
            Case Else
                StipoVent = ""
        End Select
    End Function
    ''' <summary>
    ''' The result is preset to "", so any index outside 1 to 4 returns it unchanged.
    ''' </summary>
    Public Function StipoCollST(ByVal Index As Integer) As String
        StipoCollST = ""
        Select Case Index
            Case 1
                StipoCollST = "Tubi sottovuoto con assorbitore piatto"
            Case 2
                StipoCollST = "Tubi sottovuoto con assorbitore circolare"
            Case 3
                StipoCollST = "Piano vetrato"
            Case 4
                StipoCollST = "Piano non vetrato"
        End Select
    End Function
    'NB fp e fp non rinn ricavati dalla EN15316-4-6 Appendix A
    Public Function FpStd(ByVal Index As Integer) As Double()
        ' A new two-element array is built on every call, so a caller can change it without
        ' affecting later results. For example, FpStd(6) gives {0.2, 0.8}, FpStd(1) and FpStd(2)
        ' both give {1.05, 0}, and any index outside 0 to 10 falls back to {1, 0}.
        Dim FpFp(1) As Double
        Select Case Index
            Case 0
                FpFp(0) = 1.95
                FpFp(1) = 0.47
            Case 1, 2
                FpFp(0) = 1.05
                FpFp(1) = 0
            Case 3, 4
                FpFp(0) = 1.07
                FpFp(1) = 0
            Case 5
                FpFp(0) = 1.1
                FpFp(1) = 0
            Case 6
                FpFp(0) = 0.2
                FpFp(1) = 0.8
            Case 7
                FpFp(0) = 0.4
                FpFp(1) = 0.6
            Case 8
                FpFp(0) = 0.2
                FpFp(1) = 0.2
            Case 9
                FpFp(0) = 1.5
                FpFp(1) = 0
            Case 10
                FpFp(0) = 0.5
                FpFp(1) = 0
            Case Else
                FpFp(0) = 1
                FpFp(1) = 0
        End Select
        FpStd = FpFp
    End Function
    ''' <summary>
    ''' The result is preset to "", so code 0 (TipoZonaEn.riscaldata) and any code above 5 return it
    ''' unchanged.
    ''' </summary>
    Public Function StipoZona(ByVal Index As Integer) As String
        StipoZona = ""
        Select Case Index
            Case 1
                StipoZona = "Piano interrato o seminterrato"
            Case 2
                StipoZona = "Serra solare"
            Case 3
                StipoZona = "Altro ambiente non riscaldato"
            Case 4
                StipoZona = "Sottotetto"
            Case 5
                StipoZona = "Area interna di circolazione"
        End Select
    End Function
    'rapporto max installab / S utile
    Public Function QRlim(ByVal Index As Integer) As Double
        ' Indexes 0 to 5 give 50, 20, 35, 50, 60 and 65. Every other index, negative ones
        ' included, gives 100. For example, QRlim(1) returns 20 and QRlim(6) returns 100.
        Select Case Index
            Case 0
                QRlim = 50
            Case 1
                QRlim = 20
            Case 2
                QRlim = 35
            Case 3
                QRlim = 50
            Case 4
                QRlim = 60
            Case 5
                QRlim = 65
            Case Else
                QRlim = 100
        End Select
    End Function
    ''' <summary>
    ''' Gives short labels for the same codes 0 to 10 that Scombust labels in full. For example, 4
    ''' gives 'Olio combust.' here and 'Olio combustibile' there. Both return "" outside that range.
    ''' </summary>
    Public Function ScombustRid(ByVal Index As Integer) As String
        Select Case Index
            Case 0
                ScombustRid = "Elettricità"
            Case 1
                ScombustRid = "Gas naturale"
            Case 2
                ScombustRid = "GPL"
            Case 3
                ScombustRid = "Gasolio"
            Case 4
                ScombustRid = "Olio combust."
            Case 5
                ScombustRid = "Carbone"
            Case 6
                ScombustRid = "Biomasse sol."
            Case 7
                ScombustRid = "Biomasse liq/gas"
            Case 8
                ScombustRid = "RSU"
            Case 9
                ScombustRid = "Telerisc."
            Case 10
                ScombustRid = "Teleraffr."
            Case Else
                ScombustRid = ""
        End Select
    End Function
    ''' <summary>
    ''' Code 9 is the catch-all 'Altro', while 10 and above, or negative codes, return "".
    ''' </summary>
    Public Function StipoEdil(ByVal Index As Integer) As String
        Select Case Index
            Case 0
                StipoEdil = "Edificio isolato (monofamiliare)"
            Case 1
                StipoEdil = "Edificio isolato (bifamiliare)"
            Case 2
                StipoEdil = "Edificio isolato (plurifamiliare)"
            Case 3
                StipoEdil = "Edificio in linea"
            Case 4
                StipoEdil = "Edificio a schiera"
            Case 5
                StipoEdil = "Edificio a corte"
            Case 6
                StipoEdil = "Edificio a torre"
            Case 7
                StipoEdil = "Edificio a blocco"
            Case 8
                StipoEdil = "Edificio a piastra"
            Case 9
                StipoEdil = "Altro"
            Case Else
                StipoEdil = ""
        End Select
    End Function
    ''' <summary>
    ''' The order here matches ScombustRid code for code, so a change of order in one needs the same
    ''' change in the other.
    ''' </summary>
    Public Function Scombust(ByVal Index As Integer) As String
        Select Case Index
            Case 0
                Scombust = "Elettricità"
            Case 1
                Scombust = "Gas naturale"
            Case 2
                Scombust = "GPL"
            Case 3
                Scombust = "Gasolio"
            Case 4
                Scombust = "Olio combustibile"
            Case 5
                Scombust = "Carbone"
            Case 6
                Scombust = "Biomasse solide"
            Case 7
                Scombust = "Biomasse liquide e gassose"
            Case 8
                Scombust = "Rifiuti solidi urbani"
            Case 9
                Scombust = "Teleriscaldamento"
            Case 10
                Scombust = "Teleraffrescamento"
            Case Else
                Scombust = ""
        End Select
    End Function
    'tipo di pompa di calore
    Public Function Spompa(ByVal Index As Integer) As String
        ' Only indexes 1 to 3 have a label; 0 returns "".
        Select Case Index
            Case 1
                Spompa = "a compressione ad azionamento elettrico"
            Case 2
                Spompa = "ad assorbimento a fuoco diretto"
            Case 3
                Spompa = "a compressione azionata da motore endotermico"
            Case Else
                Spompa = ""
        End Select
    End Function
    ''' <summary>
    ''' The cases are written out of numeric order. Codes 1 to 7 and -1 have their own labels, and
    ''' every other value, including 0 and 8, gets the combined-generator label rather than "". Code
    ''' 4 equals CatEnergia.serCO.
    ''' </summary>
    Public Function SnomeGen(ByVal Index As Integer) As String
        Select Case Index
            Case 1
                SnomeGen = "Caldaia a combustione"
            Case 3
                SnomeGen = "Caldaia a biomassa"
            Case 2
                SnomeGen = "Pompa di calore"
            Case 5
                SnomeGen = "Teleriscaldamento"
            Case 4
                SnomeGen = "Cogenerazione"
            Case 6
                SnomeGen = "Solare termico"
            Case 7
                SnomeGen = "Emissione diretta"
            Case -1
                SnomeGen = "Scaldaacqua autonomo"
            Case Else
                SnomeGen = "Generatore combinato"
        End Select
    End Function
    'Function created on 06/10/2016
    Public Function SnomeEmiss(ByVal Index As Integer, ByRef Braffr As Byte) As String
        ' Braffr is only read. A value of 0 selects the nine heating names, and any other value,
        ' such as the cooling code 3, selects the five cooling names. The same Index can therefore
        ' name different emitters: 1 is Radiatori for heating and Ventilconvettori for cooling.
        If Braffr = 0 Then
            'emiss risc
            Select Case Index
                Case 1
                    SnomeEmiss = "Radiatori"
                Case 2
                    SnomeEmiss = "Ventilconvettori"
                Case 3
                    SnomeEmiss = "Termoconvettori"
                Case 4
                    SnomeEmiss = "Bocchette"
                Case 5
                    SnomeEmiss = "Pannelli"
                Case 6
                    SnomeEmiss = "Riscaldatori ad infrarossi"
                Case 7
                    SnomeEmiss = "Generatori ad aria calda"
                Case 8
                    SnomeEmiss = "Aerotermi ad acqua"
                Case 9
                    SnomeEmiss = "Strisce radianti"
                Case Else
                    SnomeEmiss = ""
            End Select
        Else
            'emiss raffr
            Select Case Index
                Case 1
                    SnomeEmiss = "Ventilconvettori"
                Case 2
                    SnomeEmiss = "Terminali ad espansione diretta"
                Case 3
                    SnomeEmiss = "Armadi autonomi"
                Case 4
                    SnomeEmiss = "Bocchette"
                Case 5
                    SnomeEmiss = "Pannelli"
                Case Else
                    SnomeEmiss = ""
            End Select
        End If
    End Function
    ''' <summary>
    ''' tipo chooses one of three separate lists, 0, 1 and 3, whose indexes are not aligned. For
    ''' example, 5 is Termoconvettori with tipo 0, Bocchette with tipo 1 and Pannelli isolati
    ''' annegati a pavimento with tipo 3. tipo 2, or any other value, returns "" for every index.
    ''' </summary>
    Public Function StermEmiss(ByVal Index As Integer, ByVal tipo As Byte) As String
        Select Case tipo
            Case 0
                Select Case Index
                    Case 1
                        StermEmiss = "Radiatori su parete esterna non isolata"
                    Case 2
                        StermEmiss = "Radiatori su parete esterna isolata"
                    Case 3
                        StermEmiss = "Radiatori su parete interna"
                    Case 4
                        StermEmiss = "Ventilconvettori"
                    Case 5
                        StermEmiss = "Termoconvettori"
                    Case 6
                        StermEmiss = "Bocchette in sistemi ad aria calda"
                    Case 7
                        StermEmiss = "Pannelli annegati a pavimento"
                    Case 8
                        StermEmiss = "Pannelli annegati a soffitto"
                    Case 9
                        StermEmiss = "Pannelli a parete"
                    Case 10
                        StermEmiss = "Riscaldatori ad infrarossi"
                    Case Else
                        StermEmiss = ""
                End Select
            Case 1
                Select Case Index
                    Case 1
                        StermEmiss = "Radiatori su parete esterna non isolata"
                    Case 2
                        StermEmiss = "Radiatori su parete esterna isolata"
                    Case 3
                        StermEmiss = "Radiatori su parete interna"
                    Case 4
                        StermEmiss = "Ventilconvettori"
                    Case 5
                        StermEmiss = "Bocchette in sistemi ad aria calda"
                    Case 6
                        StermEmiss = "Generatore ad aria calda singolo a basamento o pensile"
                    Case 7
                        StermEmiss = "Aerotermi ad acqua"
                    Case 8
                        StermEmiss = "Generatore ad aria calda singolo pensile a condensazione"
                    Case 9
                        StermEmiss = "Strisce radianti ad acqua, a vapore, a fuoco diretto"
                    Case 10
                        StermEmiss = "Riscaldatori ad infrarossi"
                    Case 11
                        StermEmiss = "Pannelli pavimento annegati"
                    Case 12
                        StermEmiss = "Pannelli pavimento isolati"
                    Case Else
                        StermEmiss = ""
                End Select

            Case 3
                Select Case Index
                    Case 1
                        StermEmiss = "Ventilconvettori idronici"
                    Case 2
                        StermEmiss = "Terminali ad espansione diretta, unità interne sistemi split, ecc."
                    Case 3
                        StermEmiss = "Armadi autonomi,ventilconvettori industriali posti in ambiente, travi fredde"
                    Case 4
                        StermEmiss = "Bocchette in sistemi ad aria canalizzata, anemostati, diffusori lineari a soffitto, terminali sistemi a dislocamento"
                    Case 5
                        StermEmiss = "Pannelli isolati annegati a pavimento"
                    Case 6
                        StermEmiss = "Pannelli isolati annegati a soffitto"
                    Case Else
                        StermEmiss = ""
                End Select
            Case Else
                StermEmiss = ""
        End Select
    End Function
    ''' <summary>
    ''' Reads two descriptions through connLeto, the category from regCat and the type from regTipo,
    ''' each filtered by bServizio and ID, and joins them as 'category - type'. connLeto must be
    ''' open before this runs.
    ''' </summary>
    Public Function StipoReg(ByVal IDcat As Byte, ByVal IDtipo As Byte, ByVal bServizio As Byte) As String
        StipoReg = ""
        Dim cmdDb As New OleDb.OleDbCommand("SELECT * FROM regCat WHERE bServizio=" _
                                            & bServizio & " AND ID=" & IDcat, connLeto)
        Dim ridDb As OleDb.OleDbDataReader = cmdDb.ExecuteReader
        ' Only the first matching row is read. A DBNull descr becomes "" through ToString.
        If ridDb.HasRows Then
            ridDb.Read()
            StipoReg = ridDb("descr").ToString
        End If
        ' The reader is closed before the same command is run again with new text.
        ridDb.Close()
        ' The type is looked up only when a non-empty category text was found. A missing category
        ' returns "" without a second query, and a category with no matching type returns the
        ' category text alone.
        If StipoReg <> "" Then
            cmdDb.CommandText = "SELECT * FROM regTipo WHERE bServizio=" & bServizio _
            & " AND ID=" & IDtipo
            ridDb = cmdDb.ExecuteReader
            If ridDb.HasRows Then
                ridDb.Read()
                StipoReg = StipoReg & " - " & ridDb("descr").ToString
            End If
            ridDb.Close()
        End If
    End Function
    ''' <summary>
    ''' Indexes 1 to 7 name envelope element kinds; any other value returns "".
    ''' </summary>
    Public Function StipoInv(ByVal Index As Integer) As String
        Select Case Index
            Case 1
                StipoInv = "Copertura"
            Case 2
                StipoInv = "Parete esterna"
            Case 3
                StipoInv = "Solaio verso ambiente non riscaldato"
            Case 4
                StipoInv = "Parete verso ambiente non riscaldato"
            Case 5
                StipoInv = "Elemento su terreno"
            Case 6
                StipoInv = "Solaio divisorio tra ambienti riscaldati"
            Case 7
                StipoInv = "Parete divisoria tra ambienti riscaldati"
            Case Else
                StipoInv = ""
        End Select
    End Function
    ''' <summary>
    ''' Indexes 1 to 3 name the insulation position; any other value returns "".
    ''' </summary>
    Public Function SposIso(ByVal Index As Integer) As String
        Select Case Index
            Case 1
                SposIso = "Cappotto esterno"
            Case 2
                SposIso = "Cappotto interno"
            Case 3
                SposIso = "Intercapedine"
            Case Else
                SposIso = ""
        End Select
    End Function

    ''' <summary>
    ''' Indexes 1 to 18 map to classification labels, with 7 to 9 and 10 to 12 sharing one label
    ''' each. The two E_Uso values, 1 and 18, give 'E.1 (1)-(2)' and 'E.8'. Unlisted indexes return
    ''' the preset "".
    ''' </summary>
    Public Function Sclass412(ByVal Index As Integer) As String
        Sclass412 = ""
        Select Case Index
            Case 1
                Sclass412 = "E.1 (1)-(2)"
            Case 2
                Sclass412 = "E.1 (1)"
            Case 3
                Sclass412 = "E.1 (3)"
            Case 4
                Sclass412 = "E.2"
            Case 5
                Sclass412 = "E.3"
            Case 6
                Sclass412 = "E.4 (1)"
            Case 7, 8, 9
                Sclass412 = "E.4 (2)"
            Case 10, 11, 12
                Sclass412 = "E.4 (3)"
            Case 13
                Sclass412 = "E.5"
            Case 14
                Sclass412 = "E.6 (1)"
            Case 15
                Sclass412 = "E.6 (2)"
            Case 16
                Sclass412 = "E.6 (3)"
            Case 17
                Sclass412 = "E.7"
            Case 18
                Sclass412 = "E.8"
        End Select
    End Function

    'funzione comune Risc/Raffr
    'estrae categoria e upteb/secaxi
    Public Function SsubDest(ByVal indDest As Integer, ByVal indSub As Integer) As String
        ' indDest picks a sub-use table, from 2 to 17, and indSub picks the entry within it.
        ' Unknown pairs stay "" unless the override after the outer Select applies.
        SsubDest = ""
        Select Case indDest
            Case 2 'U.T.E.B. residenziali
                Select Case indSub
                    Case 1
                        SsubDest = "Soggiorni"
                    Case 2
                        SsubDest = "Sale riunioni"
                    Case 3
                        SsubDest = "Dormitori"
                    Case 4
                        SsubDest = "Camere da letto"
                    Case 5
                        SsubDest = "Cucine"
                End Select
            Case 3 'U.T.E.B. adibiti ad albergo, pensione ed attività similari
                Select Case indSub
                    Case 1
                        SsubDest = "Ingressi/soggiorni"
                    Case 2
                        SsubDest = "Sale conferenze/auditori"
                    Case 3
                        SsubDest = "Sale da pranzo"
                    Case 4
                        SsubDest = "Camere da letto"
                End Select
            Case 4 'Uffici e assimilabili
                Select Case indSub
                    Case 1
                        SsubDest = "Uffici singoli"
                    Case 2
                        SsubDest = "Uffici open space"
                    Case 3
                        SsubDest = "Locali riunione"
                    Case 4
                        SsubDest = "Centri elaborazioni dati"
                End Select
            Case 5 'Ospedali, Case di Cura ed Assimilabili
                Select Case indSub
                    Case 1
                        SsubDest = "Degenze (2-3 letti)"
                    Case 2
                        SsubDest = "Corsie"
                    Case 3
                        SsubDest = "Camere sterili"
                    Case 4
                        SsubDest = "Camere per infettivi"
                    Case 5
                        SsubDest = "Sale mediche"
                    Case 6
                        SsubDest = "Soggiorni"
                    Case 7
                        SsubDest = "Terapie fisiche"
                    Case 8
                        SsubDest = "Sale operatorie/Sale parto"
                End Select
            Case 6 'Edifici adibiti ad attività commerciali
                Select Case indSub
                    Case 1
                        SsubDest = "Atri, sale attesa, bar"
                    Case 2
                        SsubDest = "Platee, loggioni, aree per il pubblico, sale cinematografiche, sale teatrali, sale per riunioni senza fumatori"
                    Case 3
                        SsubDest = "Palcoscenici, studi TV"
                    Case 4
                        SsubDest = "Borse titoli"
                    Case 5
                        SsubDest = "Sale attesa stazioni e metropolitane"
                End Select
            Case 7 'Edifici adibiti a mostre, musei, gallerie
                Select Case indSub
                    Case 1
                        SsubDest = "Sale mostre, pinacoteche, musei"
                End Select
            Case 8 'Edifici adibiti a biblioteche, archivi, aree espositive
                Select Case indSub
                    Case 1
                        SsubDest = "Sale lettura biblioteche"
                    Case 2
                        SsubDest = "Deposito libri"
                End Select
            Case 9 'Edifici adibiti a luoghi di culto
                Select Case indSub
                    Case 1
                        SsubDest = "Luoghi di culto"
                End Select
            Case 10 'Edifici adibiti a bar, ristoranti, sale da ballo
                Select Case indSub
                    Case 1
                        SsubDest = "Bar"
                    Case 2
                        SsubDest = "Pasticcerie"
                End Select
            Case 11
                Select Case indSub
                    Case 1
                        SsubDest = "Sale da pranzo"
                    Case 2
                        SsubDest = "Cucine"
                End Select
            Case 12
                Select Case indSub
                    Case 1
                        SsubDest = "Sale da ballo, discoteche"
                End Select
            Case 13   'Commercio all'ingrosso e al minuto
                Select Case indSub
                    Case 1
                        SsubDest = "Grandi magazzini - piano interrato"
                    Case 2
                        SsubDest = "Grandi magazzini - piani superiori"
                    Case 3
                        SsubDest = "Negozi o reparti di grandi magazzini: barbieri, saloni di bellezza"
                    Case 4
                        SsubDest = "Negozi o reparti di grandi magazzini: abbigliamento, calzature, mobili, ottici, fioristi, fotografi"
                    Case 5
                        SsubDest = "Negozi o reparti di grandi magazzini: alimentari, lavasecco, farmacie"
                    Case 6
                        SsubDest = "Zone pubblico banche, quartieri fieristici"
                End Select
            Case 14   'Attività termali e acquatiche
                Select Case indSub
                    Case 1
                        SsubDest = "Piscine (sala vasca)"
                    Case 2
                        SsubDest = "Sauna"
                End Select
            Case 15   'Attività sportive, palestre e assimilabili
                Select Case indSub
                    Case 1
                        SsubDest = "Palazzetti sportivi"
                    Case 2
                        SsubDest = "Bowling"
                    Case 3
                        SsubDest = "Palestre (campi da gioco)"
                    Case 4
                        SsubDest = "Palestre (zone spettatori)"
                End Select
            Case 16
                Select Case indSub
                    Case 1
                        SsubDest = "Spogliatoi atleti"
                End Select
            Case 17   'Servizi scolastici
                Select Case indSub
                    Case 1
                        SsubDest = "Asili nido e scuole materne"
                    Case 2
                        SsubDest = "Aule scuole elementari"
                    Case 3
                        SsubDest = "Aule scuole medie inferiori"
                    Case 4
                        SsubDest = "Aule scuole medie superiori"
                    Case 5
                        SsubDest = "Aule universitarie"
                    Case 6
                        SsubDest = "Biblioteche, sale lettura"
                    Case 7
                        SsubDest = "Aule musica e lingue"
                    Case 8
                        SsubDest = "Laboratori"
                    Case 9
                        SsubDest = "Sale insegnanti"
                    Case 10
                        SsubDest = "Uffici singoli"
                    Case 11
                        SsubDest = "Locali riunione"
                End Select
        End Select
        ' An indSub of 13 or 14 replaces the result with 'Servizi' for any indDest, even for codes
        ' with no table such as 1 or 18. No table goes past 11, so no listed name is overwritten.
        ' For example, SsubDest(4, 2) is 'Uffici open space', SsubDest(4, 13) and SsubDest(1, 14)
        ' are 'Servizi', and SsubDest(1, 1) is "".
        Select Case indSub
            Case 13, 14
                SsubDest = "Servizi"
        End Select
    End Function

    'Dec 2020: specifiche per verifica illuminazione
    Public Function SsubDestIllum(ByVal indDest As Integer, ByVal indSub As Integer) As String
        ' Unlike SsubDest, this has tables for 0 and 18 and none for 1. Several destinations share
        ' one table (2 and 3, 6 to 12, 14 to 16), and there is no 'Servizi' override, so indSub 13
        ' returns "".
        SsubDestIllum = ""
        Select Case indDest
            Case 0
                Select Case indSub
                    Case 1
                        SsubDestIllum = "Ingressi, receptions, sale, aree aperte al pubblico, aree vendite, aree dove si svolgono le attività sportive/ricreative, aree produttive/spazi lavorativi"
                    Case 2
                        SsubDestIllum = "Laboratori, magazzini e assimilabili"
                    Case 3
                        SsubDestIllum = "Corridoi e assimilabili"
                    Case 4
                        SsubDestIllum = "Sale conferenze, sale riunioni e assimilabili"
                    Case 5
                        SsubDestIllum = "Servizi igienici"
                End Select
            Case 2, 3 'residenziale e alberghiero
                Select Case indSub
                    Case 1
                        SsubDestIllum = "Ingressi, receptions, spazi comuni, bar e assimilabili"
                    Case 2
                        SsubDestIllum = "Corridoi e assimilabili"
                    Case 3
                        SsubDestIllum = "Sale conferenze, sale riunioni e assimilabili"
                    Case 4
                        SsubDestIllum = "Stanze"
                    Case 5
                        SsubDestIllum = "Servizi igienici, magazzini e assimilabili"
                End Select
            Case 4  'uffici
                Select Case indSub
                    Case 1
                        SsubDestIllum = "Ingressi, receptions"
                    Case 2
                        SsubDestIllum = "Uffici open-space"
                    Case 3
                        SsubDestIllum = "Uffici singoli"
                    Case 4
                        SsubDestIllum = "Corridoi e assimilabili"
                    Case 5
                        SsubDestIllum = "Sale conferenze, sale riunioni, rest-room e assimilabili"
                    Case 6
                        SsubDestIllum = "Servizi igienici, magazzini e assimilabili"
                End Select
            Case 5 'sanitario
                Select Case indSub
                    Case 1
                        SsubDestIllum = "Stanze, corridoi, sale d'aspetto, spazi aperti al pubblico e assimilabili, sale per esami clinici, sale operatorie"
                    Case 2
                        SsubDestIllum = "Laboratori"
                    Case 3
                        SsubDestIllum = "Magazzini e assimilabili"
                End Select
            Case 6, 7, 8, 9, 10, 11, 12
                Select Case indSub
                    Case 1
                        SsubDestIllum = "Sale, aree aperte al pubblico"
                    Case 2
                        SsubDestIllum = "Magazzini e assimilabili"
                    Case 3
                        SsubDestIllum = "Servizi igienici"
                End Select
            Case 13
                Select Case indSub
                    Case 1
                        SsubDestIllum = "Aree vendite, aree aperte al pubblico"
                    Case 2
                        SsubDestIllum = "Magazzini e assimilabili"
                    Case 3
                        SsubDestIllum = "Servizi igienici"
                End Select
            Case 14, 15, 16
                Select Case indSub
                    Case 1
                        SsubDestIllum = "Aree dove si svolgono le attività sportive/ricreative, aree aperte al pubblico, spogliatoi e locali docce"
                    Case 2
                        SsubDestIllum = "Magazzini e assimilabili"
                    Case 3
                        SsubDestIllum = "Servizi igienici"
                End Select
            Case 17
                Select Case indSub
                    Case 1
                        SsubDestIllum = "Aule e uffici scolastici"
                    Case 2
                        SsubDestIllum = "Corridoi e assimilabili"
                    Case 3
                        SsubDestIllum = "Sale per insegnanti, laboratori, aule didattiche non regolarmente occupate"
                    Case 4
                        SsubDestIllum = "Servizi igienici"
                    Case 5
                        SsubDestIllum = "Uffici"
                End Select
            Case 18 'industriale
                Select Case indSub
                    Case 1
                        SsubDestIllum = "Aree produttive/spazi lavorativi"
                    Case 2
                        SsubDestIllum = "Magazzini e assimilabili"
                    Case 3
                        SsubDestIllum = "Rest-room e assimilabili"
                    Case 4
                        SsubDestIllum = "Servizi igienici"
                End Select
        End Select
    End Function
    ''' <summary>
    ''' IDcirc is a single number running across four groups of air circuits of the plant at impRisc
    ''' position IDimp - 1. Numbers 1 to N, N being the count of zoneH, are user circuits. The next
    ''' C numbers, C being the count of common circuits, are common circuits. N + C + 1 is the first
    ''' primary circuit. Anything else is the first generator circuit. With N = 3 and C = 2: ID 2
    ''' gives user list index 1, ID 5 gives common index 1, ID 6 the primary circuit, and IDs 0 or 7
    ''' the generator circuit.
    ''' </summary>
    Public Function SelCircTheta(ByVal IDcirc As Integer, ByVal IDimp As Integer) As ClsCircuito
        If IDcirc >= 1 AndAlso IDcirc <= Prog.edif.zoneH.Count Then
            ' This branch requires distrUtenza.circAria to hold at least as many entries as zoneH.
            SelCircTheta = Prog.edif.impRisc(IDimp - 1).distrUtenza.circAria(IDcirc - 1)
        ElseIf IDcirc >= Prog.edif.zoneH.Count + 1 AndAlso _
            IDcirc <= Prog.edif.zoneH.Count + Prog.edif.impRisc(IDimp - 1).distrComune.circAria.Count Then
            SelCircTheta = Prog.edif.impRisc(IDimp - 1).distrComune.circAria(IDcirc - Prog.edif.zoneH.Count - 1)
        ElseIf IDcirc = Prog.edif.zoneH.Count + Prog.edif.impRisc(IDimp - 1).distrComune.circAria.Count + 1 Then
            SelCircTheta = Prog.edif.impRisc(IDimp - 1).distrPrim.circAria(0)
        Else
            ' This branch has no range test, so 0, negative numbers and numbers past N + C + 1 all
            ' land here. It requires distrGener.circAria to hold at least one entry.
            SelCircTheta = Prog.edif.impRisc(IDimp - 1).distrGener.circAria(0)
        End If
    End Function
    ''' <summary>
    ''' Works as the inverse of Sclasse shifted by one: 'A4' gives 1 and 'F' gives 9. 'G', any
    ''' unknown label and Nothing all give 10, so the preset 0 is never returned. cla is only read.
    ''' </summary>
    Public Function CalcIndClasse(ByRef cla As String) As Integer
        CalcIndClasse = 0
        Select Case cla
            Case "A4"
                CalcIndClasse = 1
            Case "A3"
                CalcIndClasse = 2
            Case "A2"
                CalcIndClasse = 3
            Case "A1"
                CalcIndClasse = 4
            Case "B"
                CalcIndClasse = 5
            Case "C"
                CalcIndClasse = 6
            Case "D"
                CalcIndClasse = 7
            Case "E"
                CalcIndClasse = 8
            Case "F"
                CalcIndClasse = 9
            Case Else
                CalcIndClasse = 10
        End Select
    End Function

End Module
