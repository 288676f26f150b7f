' Computes monthly energy figures for one building service system modelled as a chain of stages:
' emission, regulation, four distribution levels, storage, an air-handling unit and generation.
' CalcQgnOut sets active days and circuit temperatures, then passes demand from the user
' distribution up to the generators, each stage's input becoming the next stage's output. CalcQin
' then derives auxiliary, electric, primary-energy, CO2 and renewable-share figures. The Rif and
' Class methods repeat this on separate arrays, and the CalcBassente methods use fixed constants
' instead. mBservizio selects branches throughout; Salva and Apri persist everything through
' OleDb, and ScriviRis writes results into a MigraDoc table.
Imports System.Data.OleDb
Imports torvemex.base
Imports System.Math

Public Class ClsImpianto
    Inherits ClsSistema

    ''' <summary>
    ''' Emission-side stage. For service 1, CalcQgnOut gives it mQout directly and its Qin feeds
    ''' distrUtenza; its PhiPn is copied to distrGener. Field initializers run after MyBase.New, so
    ''' mBservizio already holds the constructor's value when these sub-objects are built.
    ''' </summary>
    Public erogazione As New ClsSistema(mBservizio)
    ''' <summary>
    ''' Emission and regulation items are saved and loaded by a 1-based position that is part of
    ''' their key. CalcQlwuSempl also reads regol by the same position as distrUtenza.circAcqua, so
    ''' the two lists are paired by order.
    ''' </summary>
    Public emiss As New List(Of ClsEmissione)
    Public regol As New List(Of ClsRegolazione)
    ''' <summary>
    ''' The four distribution levels are user (1), common (2), primary (3) and generator side (4),
    ''' and demand passes through them in that order in CalcQgnOut. distrPrim and distrGener are
    ''' always accessed at circuit 0, so they must hold at least one air and one water circuit.
    ''' </summary>
    Public distrUtenza As New ClsDistribuzione(mBservizio, 1)
    Public distrComune As New ClsDistribuzione(mBservizio, 2)
    Public distrPrim As New ClsDistribuzione(mBservizio, 3)
    Public distrGener As New ClsDistribuzione(mBservizio, 4)
    ''' <summary>
    ''' Air-handling unit. It is saved and loaded only for services 0 and 2, and CalcThetaAdistr
    ''' gives it its temperatures and flows. Its Belettr flag decides whether Qnd is added to
    ''' generator output (CalcQgnOut) or to electricity (CalcQel).
    ''' </summary>
    Public uta As New ClsUta

    ''' <summary>
    ''' Monthly need from CalcQv, used only for service 3, in slots 1 to 12 like every monthly array
    ''' here (slot 0 unused). It is added to generator output and to useful energy in the
    ''' global-efficiency ratio.
    ''' </summary>
    Dim mQv(12) As Double
    Dim mQvTot As Double
    ''' <summary>
    ''' Per-month intermediate of CalcQv, derived from prog.Clima.H before it is scaled by flow and
    ''' active days.
    ''' </summary>
    Dim mQvmh(12) As Double
    ''' <summary>
    ''' Air flow used by CalcQv. It is stored as column qVe only when mBservizio is 3.
    ''' </summary>
    Dim mqve As Double
    ''' <summary>
    ''' When this is 1 for service 3, CalcGiorniAtt caps each month's active days at the month
    ''' length minus prog.Clima.Risc.
    ''' </summary>
    Public bNonRisc As Byte

    Public accumulo As New ClsAccumulo(mBservizio)
    Public generazione As New ClsGenerazione(mBservizio)

    ''' <summary>
    ''' Monthly electricity built by CalcQel. The FV and CG arrays are set from outside through
    ''' QelFV and QelCG, and are credited in CalcQpCO2elRen and CalcCO2.
    ''' </summary>
    Dim mQel(12) As Double
    Dim mQelTot As Double
    Dim mQelFV(12) As Double
    Dim mQelCG(12) As Double
    Dim mQelFVtot As Double
    Dim mQelCGtot As Double

    ''' <summary>
    ''' Electricity of ScaldaAcqua generators, kept apart from mQel but added back when CalcCO2
    ''' computes emissions.
    ''' </summary>
    Dim mQelJoule(12) As Double
    Dim mQelJouleTot As Double

    ''' <summary>
    ''' Monthly global efficiency and renewable share from CalcQR. Both are 0 for a month whose
    ''' primary energy is 0.
    ''' </summary>
    Dim mEtaGl(12) As Double
    Dim mQR(12) As Double
    Dim mQRtot As Double
    Dim mEtaGlTot As Double

    ''' <summary>
    ''' Primary-energy factors charged on CG electricity in CalcQpCO2elRen and CalcQpCO2elRenRif.
    ''' </summary>
    Public fpRenCG As Double
    Public fpNrenCG As Double

    ''' <summary>
    ''' Per-area indices computed by CalcIndici.
    ''' </summary>
    Dim mEPren As Double
    Dim mEPnren As Double
    Dim mEPtot As Double

    ''' <summary>
    ''' Reference-case results filled by the Rif methods. QRtotRif is written by both CalcIndiciRif
    ''' and CalcQpCO2elRenRif, and whichever runs last decides its value.
    ''' </summary>
    Public EPrenRif As Double
    Public EPnrenRif As Double
    Public EPtotRif As Double
    Public QRtotRif As Double

    Public QRrif(12) As Double
    Public etaGlRif(12) As Double
    Public etaGlTotRif As Double

    ''' <summary>
    ''' Class-case results filled by CalcQgnOutClass, CalcQpClass and CalcIndiciClass.
    ''' </summary>
    Public EPrenClass As Double
    Public EPnrenClass As Double
    Public EPtotClass As Double
    Public QRtotClass As Double

    ''' <summary>
    ''' Per-area value of generazione.QpNrenTot199, set in CalcIndiciClass.
    ''' </summary>
    Public EPnren199 As Double

    ''' <summary>
    ''' Constants read only by the CalcBassente methods: output is divided by mEtaUst and then by
    ''' mEtaGnSt, and the result is multiplied by mFpSt and mKco2st. The constructor sets the two
    ''' efficiencies for services 0 and 1 only; for other services they stay 0.
    ''' </summary>
    Dim mEtaUst As Double
    Dim mEtaGnSt As Double
    Dim mFpSt As Double = 1.05
    Dim mKco2st As Double = 272
    Dim mPotCalSt As Double = 9.59

    ''' <summary>
    ''' Stored in the impianti row. Apri keeps the previous value if the column can't be converted.
    ''' </summary>
    Public IDimpFV As Integer

    ''' <summary>
    ''' Reference-case electricity figures filled by CalcQelRif and CalcQpCO2elRenRif. QelFVrif and
    ''' QelCGrif are inputs set from outside.
    ''' </summary>
    Public QelRif(12) As Double
    Public QelJouleRif(12) As Double
    Public QelFVrif(12) As Double
    Public QelCGrif(12) As Double
    Public QelTotRif As Double
    Public QelFVtotRif As Double
    Public QelCGtotRif As Double

    ''' <summary>
    ''' The getter returns the sum of the generators' PhiPn, so it is 0 when there are no
    ''' generators. The setter stores into the base property, which this getter does not read back.
    ''' </summary>
    Public Overrides Property PhiPn As Double
        Get
            Dim t As Double
            For Each g As ClsGeneratore In generazione.generatori
                t += g.PhiPn
            Next
            Return t
        End Get
        Set(ByVal value As Double)
            MyBase.PhiPn = value
        End Set
    End Property

    ''' <summary>
    ''' Appends the results table: a 1 cm month column plus nCol data columns sharing 16 cm, then a
    ''' header row, twelve month rows and a TOT row. The columns written must add up to nCol for
    ''' each service: 0, 2 and 3 fill all eight; 1 drops the effective useful-need column, giving
    ''' seven; 4 and 5 keep only the input and the three primary-energy columns, giving four.
    ''' </summary>
    Public Sub ScriviRis(tabella As MigraDoc.DocumentObjectModel.Tables.Table)
        Dim nCol As Integer
        Select Case mBservizio
            Case 0, 2, 3
                nCol = 8
            Case 1
                nCol = 7
            Case 4, 5
                nCol = 4
        End Select

        ' Width per data column. For example, 16/7 = 2.2857 is formatted as 2.3. The invariant
        ' culture keeps a point as the decimal separator whatever the machine's locale.
        Dim H As Double = 16 / nCol
        Dim Hstr As String = H.ToString("0.0", System.Globalization.CultureInfo.InvariantCulture)

        tabella.AddColumn("1.0cm")
        For n As Integer = 1 To nCol
            tabella.AddColumn(Hstr & "cm")
        Next
        tabella.Borders.Width = 1
        Dim mese As Integer
        tabella.Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Center
        Dim riga As MigraDoc.DocumentObjectModel.Tables.Row

        riga = tabella.AddRow
        riga.Shading.Color = MigraDoc.DocumentObjectModel.Colors.LightGray
        riga.Format.Font.Bold = True
        riga.Format.Font.Size = 11
        ' Subscript inserted into the header symbols. For services 4 and 5 it ends with a comma,
        ' so the labels read, for example, Qve,p,nren.
        Dim u As String = ""
        Select Case mBservizio
            Case 0, 2
                u = "h"
            Case 3
                u = "c"
            Case 1
                u = "w"
            Case 4
                u = "ve,"
            Case 5
                u = "ill,"
        End Select


        ' nCol_ counts the data cells filled so far, because cell 0 holds the month label. Each
        ' optional column advances it before writing. The month and TOT rows repeat the same
        ' conditions so that values stay under their headers.
        Dim nCol_ As Integer
        Dim str As String
        nCol_ = 0
        str = String.Format("Q{0} [kWh] Fabbisogno energetico utile", u)
        If mBservizio < 4 Then
            nCol_ += 1
            riga(nCol_).AddParagraph(str)
        End If

        str = String.Format("Q{0}r [kWh] Fabbisogno energetico utile effettivo", u)
        If mBservizio < 4 AndAlso mBservizio <> 1 Then
            nCol_ += 1
            riga(nCol_).AddParagraph(str)
        End If

        str = "Qgn,out [kWh] Fabbisogno in uscita dal generatore"
        If mBservizio < 4 Then
            nCol_ += 1
            riga(nCol_).AddParagraph(str)
        End If
        ' The fourth data column is always present, but its header depends on the service. Its
        ' values come from generazione.Qin below service 4 and from mQin otherwise.
        Select Case mBservizio
            Case 4
                str = "Qve,el [kWh] Fabbisogno per ventilazione"
            Case 5
                str = "Qill,el [kWh] Fabbisogno per illuminazione"
            Case Else
                str = "Qgn,in [kWh] Fabbisogno in entrata al generatore"
        End Select

        nCol_ += 1
        riga(nCol_).AddParagraph(str)

        str = String.Format("Q{0},aux [kWh] Fabbisogno di energia elettrica degli ausiliari", u)
        If mBservizio < 4 Then
            nCol_ += 1
            riga(nCol_).AddParagraph(str)
        End If

        str = String.Format("Q{0}p,nren [kWh] Fabbisogno di energia primaria non rinnovabile", u)
        nCol_ += 1
        riga(nCol_).AddParagraph(str)

        str = String.Format("Q{0}p,ren [kWh] Fabbisogno di energia primaria rinnovabile", u)
        nCol_ += 1
        riga(nCol_).AddParagraph(str)

        str = String.Format("Q{0}p [kWh] Fabbisogno totale di energia primaria", u)
        nCol_ += 1
        riga(nCol_).AddParagraph(str)

        ' Each month row is labelled with the first three characters of ZenvozoUtil.Mese, and
        ' values are rounded to whole kWh. The last column is recomputed as non-renewable plus
        ' renewable rather than read from a stored total.
        For mese = 1 To 12
            nCol_ = 0
            riga = tabella.AddRow
            riga(0).Shading.Color = MigraDoc.DocumentObjectModel.Colors.LightGray
            riga(0).Format.Font.Bold = True
            riga(0).AddParagraph(ZenvozoUtil.Mese(mese).Substring(0, 3))

            If mBservizio < 4 Then
                nCol_ += 1
                riga(nCol_).AddParagraph(mQout(mese).ToString("0"))
            End If

            If mBservizio < 4 AndAlso mBservizio <> 1 Then
                nCol_ += 1
                riga(nCol_).AddParagraph(distrUtenza.Qout(mese).ToString("0"))
            End If

            If mBservizio < 4 Then
                nCol_ += 1
                riga(nCol_).AddParagraph(generazione.Qout(mese).ToString("0"))
            End If

            nCol_ += 1
            If mBservizio < 4 Then
                riga(nCol_).AddParagraph(generazione.Qin(mese).ToString("0"))
            Else
                riga(nCol_).AddParagraph(mQin(mese).ToString("0"))
            End If

            If mBservizio < 4 Then
                nCol_ += 1
                riga(nCol_).AddParagraph(mQaux(mese).ToString("0"))
            End If

            nCol_ += 1
            riga(nCol_).AddParagraph(mQpNren(mese).ToString("0"))

            nCol_ += 1
            riga(nCol_).AddParagraph(mQpRen(mese).ToString("0"))

            nCol_ += 1
            riga(nCol_).AddParagraph((mQpNren(mese) + mQpRen(mese)).ToString("0"))

        Next
        ' The totals row reads the *Tot fields, so CalcQR or CalcQtot must have run before the
        ' table is written.
        riga = tabella.AddRow
        riga.Shading.Color = MigraDoc.DocumentObjectModel.Colors.LightGray
        riga(0).Format.Font.Bold = True
        riga(0).AddParagraph("TOT")
        nCol_ = 0

        If mBservizio < 4 Then
            nCol_ += 1
            riga(nCol_).AddParagraph(mQoutTot.ToString("0"))
        End If

        If mBservizio < 4 AndAlso mBservizio <> 1 Then
            nCol_ += 1
            riga(nCol_).AddParagraph(distrUtenza.QoutTot.ToString("0"))
        End If

        If mBservizio < 4 Then
            nCol_ += 1
            riga(nCol_).AddParagraph(generazione.QoutTot.ToString("0"))
        End If

        nCol_ += 1
        If mBservizio < 4 Then
            riga(nCol_).AddParagraph(generazione.QinTot.ToString("0"))
        Else
            riga(nCol_).AddParagraph(mQinTot.ToString("0"))
        End If

        If mBservizio < 4 Then
            nCol_ += 1
            riga(nCol_).AddParagraph(mQauxTot.ToString("0"))
        End If

        nCol_ += 1
        riga(nCol_).AddParagraph(mQpNrenTot.ToString("0"))

        nCol_ += 1
        riga(nCol_).AddParagraph(mQpRenTot.ToString("0"))

        nCol_ += 1
        riga(nCol_).AddParagraph((mQpNrenTot + mQpRenTot).ToString("0"))

    End Sub


    ''' <summary>
    ''' Replaces this system's impianti row, keyed by IDimp and the service code. For services below
    ''' 4 it then saves every child under the same IDimp. Any failure of the DELETE is taken as a
    ''' missing table, and CreaTabella runs before the INSERT.
    ''' </summary>
    Public Sub Salva(ByVal cnn As OleDbConnection, ByVal IDimp As Integer)

        Dim cmd As New OleDbCommand("DELETE FROM impianti WHERE IDimp=" & IDimp & " AND bServizio=" & mBservizio, cnn)
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            CreaTabella(cnn)
        End Try

        ' The key columns are inserted first, and descr is then set through a positional OleDb
        ' parameter, with a null descr stored as empty text. The parameters are cleared afterwards
        ' so that the next UPDATE, which has no placeholder, doesn't carry a leftover value.
        cmd.CommandText = "INSERT INTO impianti (IDimp,bServizio,IDimpFV) VALUES (" & IDimp & "," & mBservizio & "," & IDimpFV & ")"
        cmd.ExecuteNonQuery()

        cmd.CommandText = "UPDATE impianti SET descr=? WHERE IDimp=" & IDimp & " AND bServizio=" & mBservizio
        cmd.Parameters.AddWithValue("descr", If(descr, ""))
        cmd.ExecuteNonQuery()
        cmd.Parameters.Clear()
        ' Only service 3 stores qVE and bNonRisc. mqve's text passes through ZenvozoUtil.VirgPunto
        ' before it is embedded in the SQL.
        If mBservizio = 3 Then
            cmd.CommandText = "UPDATE impianti SET qVE=" & ZenvozoUtil.VirgPunto(mqve.ToString) & ", bNonRisc=" & bNonRisc & " WHERE IDimp=" & IDimp & " AND bServizio=" & mBservizio
            cmd.ExecuteNonQuery()
        End If

        If mBservizio < 4 Then
            ' Children are numbered from 1 in list order, and Apri rebuilds them by the same
            ' numbers, so the order of emiss and regol is what survives a save and reload.
            Dim nEm As Integer = 0
            For Each o As ClsEmissione In emiss
                nEm += 1
                o.Salva(cnn, IDimp, nEm)
                ' Each progress increment is wrapped so that going past the bar's range, which
                ' makes ProgressBar.Value throw, does not abort the save. DoEvents lets the form
                ' repaint between steps.
                Try
                    FrmMainLeto.prgSalva.Value += 1
                Catch ex As Exception

                End Try

                Application.DoEvents()
            Next
            nEm = 0
            For Each r As ClsRegolazione In regol
                nEm += 1
                r.Salva(cnn, IDimp, nEm)
                Try
                    FrmMainLeto.prgSalva.Value += 1
                Catch ex As Exception

                End Try

                Application.DoEvents()
            Next

            distrUtenza.Salva(cnn, IDimp)
            Try
                FrmMainLeto.prgSalva.Value += 1
            Catch ex As Exception

            End Try

            Application.DoEvents()
            distrComune.Salva(cnn, IDimp)
            Try
                FrmMainLeto.prgSalva.Value += 1
            Catch ex As Exception

            End Try

            Application.DoEvents()
            distrPrim.Salva(cnn, IDimp)
            Try
                FrmMainLeto.prgSalva.Value += 1
            Catch ex As Exception

            End Try

            Application.DoEvents()
            distrGener.Salva(cnn, IDimp)
            Try
                FrmMainLeto.prgSalva.Value += 1
            Catch ex As Exception

            End Try

            Application.DoEvents()

            accumulo.Salva(cnn, IDimp)
            Try
                FrmMainLeto.prgSalva.Value += 1
            Catch ex As Exception

            End Try

            Application.DoEvents()
            ' The uta row is written only for services 0 and 2, matching Apri.
            If mBservizio = 0 Or mBservizio = 2 Then
                uta.Salva(cnn, IDimp)
                Try
                    FrmMainLeto.prgSalva.Value += 1
                Catch ex As Exception

                End Try

                Application.DoEvents()
            End If

            generazione.Salva(cnn, IDimp)
            Try
                FrmMainLeto.prgSalva.Value += 1
            Catch ex As Exception

            End Try

            Application.DoEvents()
        End If
    End Sub

    ''' <summary>
    ''' Reads the impianti columns from a reader that is already positioned on a row; children are
    ''' not loaded. Conversion failures, such as a DBNull in IDimpFV, qVe or bNonRisc, are swallowed
    ''' and leave the field as it was.
    ''' </summary>
    Public Sub Apri(ByVal DR As OleDbDataReader)

        descr = DR("descr").ToString
        Try
            IDimpFV = CInt(DR("IDimpFV"))
        Catch ex As Exception

        End Try

        If mBservizio = 3 Then
            Try
                mqve = DR("qVe")
            Catch ex As Exception

            End Try
            Try
                bNonRisc = DR("bNonRisc")
            Catch ex As Exception

            End Try

        End If
    End Sub
    ''' <summary>
    ''' Loads the impianti row and then, for services below 4, every child. The result of the first
    ''' Read isn't checked, so a matching row must exist. The child lists are appended to, so this
    ''' is meant for a freshly constructed instance.
    ''' </summary>
    Public Sub Apri(ByVal cnn As OleDbConnection, ByVal IDimp As Integer)

        Dim cmd As New OleDbCommand("SELECT * FROM impianti WHERE IDimp=" & IDimp & " AND bServizio=" & mBservizio, cnn)
        Dim myReader As OleDbDataReader = cmd.ExecuteReader

        myReader.Read()

        descr = myReader("descr").ToString
        Try
            IDimpFV = CInt(myReader("IDimpFV"))
        Catch ex As Exception

        End Try

        If mBservizio = 3 Then
            Try
                mqve = myReader("qVe")
            Catch ex As Exception

            End Try
            Try
                bNonRisc = myReader("bNonRisc")
            Catch ex As Exception

            End Try

        End If
        myReader.Close()

        ' The emiss and regol readers are used only to count rows. For each row a child is created
        ' and loads itself by its 1-based position, mirroring the numbering used in Salva.
        If mBservizio < 4 Then
            cmd.CommandText = "SELECT * FROM emiss WHERE IDimp=" & IDimp & " AND bServizio=" & mBservizio
            myReader = cmd.ExecuteReader
            Dim nEmiss As Integer
            nEmiss = 0


            Do While myReader.Read
                nEmiss += 1
                Dim o As New ClsEmissione(mBservizio)
                o.Apri(cnn, IDimp, nEmiss)
                emiss.Add(o)
            Loop
            myReader.Close()

            cmd.CommandText = "SELECT * FROM regol WHERE IDimp=" & IDimp & " AND bServizio=" & mBservizio
            myReader = cmd.ExecuteReader
            Dim nRegol As Integer

            nRegol = 0

            Do While myReader.Read
                nRegol += 1
                Dim o As New ClsRegolazione(mBservizio)
                o.Apri(cnn, IDimp, nRegol)
                regol.Add(o)
            Loop
            myReader.Close()
            distrUtenza.Apri(cnn, IDimp)
            distrComune.Apri(cnn, IDimp)
            distrPrim.Apri(cnn, IDimp)
            distrGener.Apri(cnn, IDimp)

            ' accumulo is given the service code explicitly. uta is read only for services 0 and
            ' 2, as in Salva.
            accumulo.Apri(cnn, IDimp, mBservizio)
            If mBservizio = 0 Or mBservizio = 2 Then
                uta.Apri(cnn, IDimp)
            End If

            generazione.Apri(cnn, IDimp)

        End If


    End Sub

    ''' <summary>
    ''' Creates the impianti table with the columns that Salva and Apri use. Any failure, including
    ''' a table that already exists, is shown in a message box instead of being thrown.
    ''' </summary>
    Private Sub CreaTabella(ByVal cnn As OleDbConnection)

        Dim strSql As String = "CREATE TABLE impianti (
        IDimp INTEGER DEFAULT 0,
        descr TEXT,
        bServizio BYTE DEFAULT 0,
        qVe Double DEFAULT 0,
        bNonRisc BYTE DEFAULT 0,
        IDimpFV INTEGER DEFAULT 0)"
        Dim cmd As New OleDbCommand(strSql, cnn)
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the actual-case arrays from fixed constants instead of the generator models. Per
    ''' month: generator output = mQout/mEtaUst, input = output/mEtaGnSt, non-renewable primary =
    ''' input × mFpSt, CO2 = input × mKco2st / 1000. Renewable, auxiliary and electric figures are
    ''' set to 0. Example for service 0 with mQout = 1000: output 1234.6, input 1299.6, primary
    ''' 1364.6, CO2 353.5.
    ''' </summary>
    Public Sub CalcBassente()
        mQoutTot = 0
        mQpNrenTot = 0
        mQpRenTot = 0
        mQRtot = 0
        mQauxTot = 0

        mQelTot = 0
        mQelFVtot = 0
        mQelCGtot = 0

        mCO2tot = 0

        For n As Integer = 1 To 12

            generazione.Qout(n) = mQout(n) / mEtaUst
            generazione.Qin(n) = generazione.Qout(n) / mEtaGnSt
            mQpNren(n) = generazione.Qin(n) * mFpSt
            mCO2(n) = generazione.Qin(n) * mKco2st / 1000

            mQpRen(n) = 0
            mQR(n) = 0
            mQaux(n) = 0
            mQel(n) = 0
            mQelFV(n) = 0
            mQelCG(n) = 0

            mQoutTot += mQout(n)
            mQpNrenTot += mQpNren(n)
            mCO2tot += mCO2(n)

        Next


        ' Lets the generation object rebuild its own totals from the monthly values just written.
        generazione.CalcQtot()

    End Sub
    ''' <summary>
    ''' Runs the same chain as CalcBassente on the reference arrays, without CO2. The generator's
    ''' Rif arrays are filled, but the generator's totals are not rebuilt here.
    ''' </summary>
    Public Sub CalcBassenteRif()
        QoutTotRif = 0
        QpNrenTotRif = 0
        QpRenTotRif = 0
        QRtotRif = 0

        QelTotRif = 0
        QelFVtotRif = 0
        QelCGtotRif = 0

        For n As Integer = 1 To 12

            generazione.QoutRif(n) = QoutRif(n) / mEtaUst
            generazione.QinRif(n) = generazione.QoutRif(n) / mEtaGnSt
            QpNrenRif(n) = generazione.QinRif(n) * mFpSt

            QpRenRif(n) = 0
            QRrif(n) = 0
            QelRif(n) = 0
            QelFVrif(n) = 0
            QelCGrif(n) = 0

            QoutTotRif += QoutRif(n)
            QpNrenTotRif += QpNrenRif(n)

        Next


    End Sub
    ''' <summary>
    ''' Runs the same chain on the class arrays; only the output and primary-energy totals are
    ''' rebuilt.
    ''' </summary>
    Public Sub CalcBassenteClass()
        QoutTotClass = 0
        QpNrenTotClass = 0
        QpRenTotClass = 0
        QRtotClass = 0

        For n As Integer = 1 To 12

            generazione.QoutClass(n) = QoutClass(n) / mEtaUst
            generazione.QinClass(n) = generazione.QoutClass(n) / mEtaGnSt
            QpNrenClass(n) = generazione.QinClass(n) * mFpSt

            QpRenClass(n) = 0

            QoutTotClass += QoutClass(n)
            QpNrenTotClass += QpNrenClass(n)

        Next


    End Sub


    ''' <summary>
    ''' Divides the primary-energy totals by the area; a zero area gives zero indices instead of a
    ''' division by zero. Example: 12000 non-renewable and 3000 renewable over an area of 100 give
    ''' 120, 30 and 150.
    ''' </summary>
    Public Sub CalcIndici(ByVal superficie As Double)

        If superficie = 0 Then
            mEPren = 0
            mEPnren = 0
            mEPtot = 0
        Else
            mEPren = mQpRenTot / superficie
            mEPnren = mQpNrenTot / superficie
            mEPtot = mEPnren + mEPren
        End If
    End Sub
    ''' <summary>
    ''' Also derives QRtotRif as the renewable part of EPtotRif, guarding against both a zero area
    ''' and a zero total. Example: EPrenRif 30 and EPnrenRif 90 give 0.25.
    ''' </summary>
    Public Sub CalcIndiciRif(ByVal superficie As Double)

        If superficie = 0 Then
            EPrenRif = 0
            EPnrenRif = 0
            EPtotRif = 0
            QRtotRif = 0
        Else
            EPrenRif = QpRenTotRif / superficie
            EPnrenRif = QpNrenTotRif / superficie
            EPtotRif = EPnrenRif + EPrenRif
            If EPtotRif = 0 Then
                QRtotRif = 0
            Else
                QRtotRif = EPrenRif / EPtotRif
            End If
        End If
    End Sub
    ''' <summary>
    ''' Works like CalcIndiciRif on the class totals, and also sets EPnren199 as
    ''' generazione.QpNrenTot199 over the same area.
    ''' </summary>
    Public Sub CalcIndiciClass(ByVal superficie As Double)

        If superficie = 0 Then
            EPrenClass = 0
            EPnrenClass = 0
            EPtotClass = 0
            QRtotClass = 0
            EPnren199 = 0
        Else
            EPrenClass = QpRenTotClass / superficie
            EPnrenClass = QpNrenTotClass / superficie
            EPtotClass = EPnrenClass + EPrenClass
            If EPtotClass = 0 Then
                QRtotClass = 0
            Else
                QRtotClass = EPrenClass / EPtotClass
            End If
            EPnren199 = generazione.QpNrenTot199 / superficie
        End If

    End Sub


    ''' <summary>
    ''' Sets air temperatures and flows on the distribution circuits and the uta. Service 3
    ''' aggregates upward from the user circuits and returns early. Other services compute each tube
    ''' from the tubes linked to it, then give the uta the combined values of the unlinked tubes.
    ''' </summary>
    Public Sub CalcThetaAdistr()
        Dim tempCircuito As ClsCircuito
        ' Common circuit n2 (1-based) gathers the user circuits whose IDcom equals n2. In active
        ' months ThetaAvg starts at 100 as a sentinel and drops to the lowest positive ThetaAvg
        ' among them, taking ThetaWr and ThetaWf from the same circuit; the default-indexed value
        ' is zeroed and then summed. Example: linked circuits at 14 and 16 give 14. If no circuit
        ' lowers it, the later loop turns 100 back into 0.
        If mBservizio = 3 Then

            For n2 As Integer = 1 To distrComune.circAria.Count
                tempCircuito = distrComune.circAria(n2 - 1)
                For i1 As Integer = 1 To 12

                    If mGiorniAtt(i1) > 0 Then
                        tempCircuito.ThetaAvg(i1) = 100
                    Else
                        tempCircuito.ThetaAvg(i1) = 0
                    End If
                    tempCircuito(i1) = 0
                Next
                For i1 As Integer = 1 To 12

                    For Each c2 As ClsCircuito In distrUtenza.circAria
                        If c2.IDcom = n2 Then
                            If mGiorniAtt(i1) > 0 Then
                                If tempCircuito.ThetaAvg(i1) > c2.ThetaAvg(i1) And c2.ThetaAvg(i1) > 0.0R Then
                                    tempCircuito.ThetaAvg(i1) = c2.ThetaAvg(i1)
                                    tempCircuito.ThetaWr(i1) = c2.ThetaWr(i1)
                                    tempCircuito.ThetaWf(i1) = c2.ThetaWf(i1)
                                End If
                            End If
                            tempCircuito(i1) += c2(i1)

                        End If
                    Next
                Next


                For i1 As Integer = 1 To 12
                    If tempCircuito.ThetaAvg(i1) = 100 And mGiorniAtt(i1) > 0 Then
                        tempCircuito.ThetaAvg(i1) = 0
                    End If
                Next

            Next

            ' The primary air circuit takes, in active months, the lowest ThetaAvg over all user
            ' circuits, without the positive check, plus the sum of their default-indexed values.
            ' Circuit 0 of distrGener then becomes a copy of it.
            For i1 As Integer = 1 To 12
                If mGiorniAtt(i1) > 0 Then
                    distrPrim.circAria(0).ThetaAvg(i1) = 100
                Else
                    distrPrim.circAria(0).ThetaAvg(i1) = 0
                End If
                distrPrim.circAria(0)(i1) = 0
            Next

            For i1 As Integer = 1 To 12
                For Each c2 As ClsCircuito In distrUtenza.circAria
                    If mGiorniAtt(i1) > 0 AndAlso distrPrim.circAria(0).ThetaAvg(i1) > c2.ThetaAvg(i1) Then
                        distrPrim.circAria(0).ThetaAvg(i1) = c2.ThetaAvg(i1)
                        distrPrim.circAria(0).ThetaWr(i1) = c2.ThetaWr(i1)
                        distrPrim.circAria(0).ThetaWf(i1) = c2.ThetaWf(i1)
                    End If
                    distrPrim.circAria(0)(i1) += c2(i1)
                Next
                distrGener.circAria(0).ThetaAvg(i1) = distrPrim.circAria(0).ThetaAvg(i1)
                distrGener.circAria(0).ThetaWr(i1) = distrPrim.circAria(0).ThetaWr(i1)
                distrGener.circAria(0).ThetaWf(i1) = distrPrim.circAria(0).ThetaWf(i1)
                distrGener.circAria(0)(i1) = distrPrim.circAria(0)(i1)

            Next
            Exit Sub
        End If

        ' Circuits are numbered in one running sequence: user circuits, then common circuits, then
        ' the primary and generator circuits. Tubes are numbered from 1 within each circuit.
        ' IDcircTheta and IDtuboTheta refer to these numbers in CalcThetaAtuboTubo, so reordering
        ' circuits or tubes changes the links. bRei is cleared at the start of the pass and never
        ' set again, so the pass runs once.
        Dim bRei As Boolean
        bRei = True
        Dim Theta() As Double
        Do While bRei
            bRei = False
            Dim ncircE As Integer = 0
            Dim ntuboE As Integer

            For Each c As ClsCircuito In distrUtenza.circAria
                ncircE += 1
                ntuboE = 0
                For Each tu As ClsTubo In c.tubazioni
                    ntuboE += 1
                    Me.CalcThetaAtubo(tu, ncircE, ntuboE)

                Next
            Next

            For Each c As ClsCircuito In distrComune.circAria
                ncircE += 1
                ntuboE = 0

                For Each tu As ClsTubo In c.tubazioni
                    ntuboE += 1

                    Me.CalcThetaAtubo(tu, ncircE, ntuboE)

                Next
            Next

            ncircE += 1
            ntuboE = 0
            For Each tu As ClsTubo In distrPrim.circAria(0).tubazioni
                ntuboE += 1
                Me.CalcThetaAtubo(tu, ncircE, ntuboE)

            Next

            ncircE += 1
            ntuboE = 0
            For Each tu As ClsTubo In distrGener.circAria(0).tubazioni
                ntuboE += 1
                Me.CalcThetaAtubo(tu, ncircE, ntuboE)

            Next

        Loop

        ' The mixed extraction temperature goes to the uta's default indexer, with the total
        ' extracted flow (slot 0) in QveExt; the supply side goes to ThetaImm and QveImm. The
        ' recovery unit's flows are updated only when they are positive.
        Theta = CalcThetaUta(1)
        For n As Integer = 1 To 12
            uta(n) = Theta(n)
        Next
        uta.QveExt = Theta(0)

        Theta = CalcThetaUta(0)
        For n As Integer = 1 To 12
            uta.ThetaImm(n) = Theta(n)
        Next
        uta.QveImm = Theta(0)

        If uta.QveImm > 0 Then
            uta.rec.Qimm = uta.QveImm

        End If
        If uta.QveExt > 0 Then
            uta.rec.Qext = uta.QveExt

        End If

    End Sub

    ''' <summary>
    ''' Sets one tube's monthly temperatures. With bThetaProg = 1, every month is prog.Clima.Tint
    ''' and Qve is left unchanged. Otherwise the tubes linked to (IDcirc, IDtubo) decide the values
    ''' and their total flow becomes Qve. Supply tubes (Bestraz = 0) are written to ThetaOut,
    ''' extraction tubes to the default indexer.
    ''' </summary>
    Public Sub CalcThetaAtubo(ByVal tu As ClsTubo, ByVal IDcirc As Integer, ByVal IDtubo As Integer)
        Dim theta() As Double

        If tu.bThetaProg = 1 Then

            If tu.Bestraz = 0 Then
                For n As Integer = 1 To 12
                    tu.ThetaOut(n) = prog.Clima.Tint
                Next
            Else
                For n As Integer = 1 To 12
                    tu(n) = prog.Clima.Tint
                Next
            End If
            Exit Sub
        End If

        theta = Me.CalcThetaAtuboTubo(tu.Bestraz, IDcirc, IDtubo)
        If tu.Bestraz = 0 Then
            For n As Integer = 1 To 12
                tu.ThetaOut(n) = theta(n)
            Next
        Else
            For n As Integer = 1 To 12
                tu(n) = theta(n)
            Next
        End If
        tu.Qve = theta(0)

    End Sub
    ''' <summary>
    ''' Combines the tubes with IDtuboTheta = -1 across all four levels. For extraction (1), each
    ''' month is the flow-weighted mean of ThetaOut: 20 at flow 100 and 26 at flow 300 give 9800/400
    ''' = 24.5, and with no flow the months stay 0. For supply (0), each month is the highest
    ''' default-indexed value, starting from 0 so negative values never win. Slot 0 returns the
    ''' summed Qve.
    ''' </summary>
    Public Function CalcThetaUta(ByVal bEstraz As Byte) As Double()

        Dim st As Double
        Dim Theta(12) As Double
        If bEstraz = 1 Then
            For Each tu As ClsTubo In distrGener.circAria(0).tubazioni
                If tu.Bestraz = 1 And tu.IDtuboTheta = -1 Then
                    For n As Integer = 1 To 12
                        Theta(n) += tu.ThetaOut(n) * tu.Qve
                    Next
                    st += tu.Qve

                End If
            Next

            For Each tu As ClsTubo In distrPrim.circAria(0).tubazioni
                If tu.Bestraz = 1 And tu.IDtuboTheta = -1 Then

                    For n As Integer = 1 To 12
                        Theta(n) += tu.ThetaOut(n) * tu.Qve
                    Next
                    st += tu.Qve
                End If
            Next

            For Each c As ClsCircuito In distrComune.circAria
                For Each tu As ClsTubo In c.tubazioni
                    If tu.Bestraz = 1 And tu.IDtuboTheta = -1 Then

                        For n As Integer = 1 To 12
                            Theta(n) += tu.ThetaOut(n) * tu.Qve
                        Next
                        st += tu.Qve
                    End If
                Next
            Next

            For Each c As ClsCircuito In distrUtenza.circAria
                For Each tu As ClsTubo In c.tubazioni
                    If tu.Bestraz = 1 And tu.IDtuboTheta = -1 Then


                        For n As Integer = 1 To 12
                            Theta(n) += tu.ThetaOut(n) * tu.Qve
                        Next
                        st += tu.Qve

                    End If
                Next
            Next

            If st > 0 Then
                For n As Integer = 1 To 12
                    Theta(n) /= st
                Next

            End If
        Else
            'Non estradosso
            For Each tu As ClsTubo In distrGener.circAria(0).tubazioni
                If tu.Bestraz = 0 And tu.IDtuboTheta = -1 Then
                    For n As Integer = 1 To 12
                        If Theta(n) < tu(n) Then
                            Theta(n) = tu(n)
                        End If

                    Next
                    st += tu.Qve
                End If
            Next

            For Each tu As ClsTubo In distrPrim.circAria(0).tubazioni
                If tu.Bestraz = 0 And tu.IDtuboTheta = -1 Then
                    For n As Integer = 1 To 12
                        If Theta(n) < tu(n) Then
                            Theta(n) = tu(n)
                        End If

                    Next
                    st += tu.Qve

                End If
            Next

            For Each c As ClsCircuito In distrComune.circAria

                For Each tu As ClsTubo In c.tubazioni
                    If tu.Bestraz = 0 And tu.IDtuboTheta = -1 Then
                        For n As Integer = 1 To 12
                            If Theta(n) < tu(n) Then
                                Theta(n) = tu(n)

                            End If
                        Next
                        st += tu.Qve
                    End If

                Next
            Next

            For Each c As ClsCircuito In distrUtenza.circAria

                For Each tu As ClsTubo In c.tubazioni
                    If tu.Bestraz = 0 And tu.IDtuboTheta = -1 Then
                        For n As Integer = 1 To 12
                            If Theta(n) < tu(n) Then
                                Theta(n) = tu(n)
                            End If
                        Next
                        st += tu.Qve
                    End If
                Next
            Next

        End If


        Theta(0) = st
        Return Theta

    End Function
    ''' <summary>
    ''' Uses the same combination rules as CalcThetaUta, but only over the tubes whose IDcircTheta
    ''' and IDtuboTheta equal the given circuit and tube numbers, that is, the tubes pointing at
    ''' that tube. With no such tube, every month and the flow in slot 0 are 0.
    ''' </summary>
    Private Function CalcThetaAtuboTubo(ByVal bEstraz As Byte, ByVal IDcirc As Integer, ByVal IDtubo As Integer) As Double()
        Dim st As Double
        Dim Theta(12) As Double
        If bEstraz = 1 Then
            For Each tu As ClsTubo In distrGener.circAria(0).tubazioni
                If tu.IDcircTheta = IDcirc And tu.IDtuboTheta = IDtubo Then
                    For n As Integer = 1 To 12
                        Theta(n) += tu.ThetaOut(n) * tu.Qve
                    Next
                    st += tu.Qve

                End If
            Next

            For Each tu As ClsTubo In distrPrim.circAria(0).tubazioni
                If tu.IDcircTheta = IDcirc And tu.IDtuboTheta = IDtubo Then

                    For n As Integer = 1 To 12
                        Theta(n) += tu.ThetaOut(n) * tu.Qve
                    Next
                    st += tu.Qve
                End If
            Next

            For Each c As ClsCircuito In distrComune.circAria
                For Each tu As ClsTubo In c.tubazioni
                    If tu.IDcircTheta = IDcirc And tu.IDtuboTheta = IDtubo Then

                        For n As Integer = 1 To 12
                            Theta(n) += tu.ThetaOut(n) * tu.Qve
                        Next
                        st += tu.Qve
                    End If
                Next
            Next

            For Each c As ClsCircuito In distrUtenza.circAria
                For Each tu As ClsTubo In c.tubazioni
                    If tu.IDcircTheta = IDcirc And tu.IDtuboTheta = IDtubo Then


                        For n As Integer = 1 To 12
                            Theta(n) += tu.ThetaOut(n) * tu.Qve
                        Next
                        st += tu.Qve

                    End If
                Next
            Next
            If st > 0 Then
                For n As Integer = 1 To 12
                    Theta(n) /= st
                Next

            End If
        Else
            'Non estradosso
            For Each tu As ClsTubo In distrGener.circAria(0).tubazioni
                If tu.IDcircTheta = IDcirc And tu.IDtuboTheta = IDtubo Then
                    For n As Integer = 1 To 12
                        If Theta(n) < tu(n) Then
                            Theta(n) = tu(n)

                        End If


                    Next
                    st += tu.Qve

                End If
            Next

            For Each tu As ClsTubo In distrPrim.circAria(0).tubazioni
                If tu.IDcircTheta = IDcirc And tu.IDtuboTheta = IDtubo Then
                    For n As Integer = 1 To 12
                        If Theta(n) < tu(n) Then
                            Theta(n) = tu(n)

                        End If
                    Next

                    st += tu.Qve

                End If
            Next

            For Each c As ClsCircuito In distrComune.circAria

                For Each tu As ClsTubo In c.tubazioni
                    If tu.IDcircTheta = IDcirc And tu.IDtuboTheta = IDtubo Then
                        For n As Integer = 1 To 12
                            If Theta(n) < tu(n) Then
                                Theta(n) = tu(n)
                            End If
                        Next

                        st += tu.Qve

                    End If
                Next
            Next

            For Each c As ClsCircuito In distrUtenza.circAria

                For Each tu As ClsTubo In c.tubazioni
                    If tu.IDcircTheta = IDcirc And tu.IDtuboTheta = IDtubo Then
                        For n As Integer = 1 To 12
                            If Theta(n) < tu(n) Then
                                Theta(n) = tu(n)
                            End If
                        Next

                        st += tu.Qve

                    End If
                Next
            Next
        End If
        Theta(0) = st
        Return Theta

    End Function


    ''' <summary>
    ''' Builds a new system for the same service and copies the sub-objects through their own Clone.
    ''' uta keeps the new instance from the field initializer. For service 3 the flow is assigned
    ''' through the Qve property, which also runs CalcQgnOut on the copy.
    ''' </summary>
    Public Function Clone() As ClsImpianto
        Dim r As New ClsImpianto(mBservizio)
        With r
            .descr = descr
            .erogazione = erogazione.Clone
            For Each em As ClsEmissione In emiss
                .emiss.Add(em.Clone)
            Next


            For Each rg As ClsRegolazione In regol
                .regol.Add(rg.Clone)
            Next


            .distrUtenza = distrUtenza.Clone
            .distrComune = distrComune.Clone
            .distrPrim = distrPrim.Clone
            .distrGener = distrGener.Clone

            .accumulo = accumulo.Clone

            .generazione = generazione.Clone

            If mBservizio = 3 Then
                .Qve = mqve

            End If

            .IDimpFV = IDimpFV
        End With

        Return r

    End Function

    ''' <summary>
    ''' The setter pushes the new code to the sub-objects that carry it. emiss, regol and uta are
    ''' not updated and keep the code they were created with.
    ''' </summary>
    Public Overrides Property Bservizio() As Byte
        Get
            Return MyBase.Bservizio
        End Get
        Set(ByVal value As Byte)
            mBservizio = value
            erogazione.Bservizio = mBservizio
            distrUtenza.Bservizio = mBservizio
            distrComune.Bservizio = mBservizio
            distrPrim.Bservizio = mBservizio
            distrGener.Bservizio = mBservizio
            accumulo.Bservizio = mBservizio
            generazione.Bservizio = mBservizio
        End Set
    End Property
    ''' <summary>
    ''' Propagates Fve upward as a maximum. Each common circuit takes the largest Fve among its user
    ''' circuits (matched by IDcom), the primary takes the largest common value, and the generator
    ''' level copies the primary. Example: user circuits at 0.8 and 1.0 give 1.0. The uta is
    ''' refreshed last.
    ''' </summary>
    Private Sub CalcFveDistr()
        distrPrim.circAria(0).Fve = 0
        For n As Integer = 1 To distrComune.circAria.Count
            distrComune.circAria(n - 1).Fve = 0
            For Each c2 As ClsCircuito In distrUtenza.circAria
                If c2.IDcom = n AndAlso distrComune.circAria(n - 1).Fve < c2.Fve Then
                    distrComune.circAria(n - 1).Fve = c2.Fve
                End If
            Next
            If distrPrim.circAria(0).Fve < distrComune.circAria(n - 1).Fve Then
                distrPrim.circAria(0).Fve = distrComune.circAria(n - 1).Fve
            End If

        Next
        distrGener.circAria(0).Fve = distrPrim.circAria(0).Fve
        distrGener.Fve = distrPrim.circAria(0).Fve
        Me.CalcFveUta()
    End Sub
    ''' <summary>
    ''' uta.Fve follows the primary air circuit, but is forced to 1 when the uta's Belettr is 0.
    ''' </summary>
    Public Sub CalcFveUta()


        uta.Fve = distrPrim.circAria(0).Fve
        If uta.Belettr = 0 Then
            uta.Fve = 1
        End If
    End Sub
    ''' <summary>
    ''' Computes generator output from user-side demand. Active days come first because the
    ''' temperature and flow routines read mGiorniAtt. Temperatures follow, then demand moves stage
    ''' by stage, each Qin becoming the next Qout: user, common and primary distribution, storage,
    ''' generator distribution, generation. Service-specific additions come next, and the final
    ''' generation temperatures are copied to every generator.
    ''' </summary>
    Public Sub CalcQgnOut()

        mQoutTot = 0
        mQinTot = 0

        ' For service 1 the emission stage sits in front of the user distribution. For the other
        ' services, distrUtenza.Qout must already be set.
        If mBservizio = 1 Then
            For n As Integer = 1 To 12
                erogazione.Qout(n) = mQout(n)
            Next
            erogazione.CalcQin()
            For n As Integer = 1 To 12
                distrUtenza.Qout(n) = erogazione.Qin(n)
            Next
        End If


        distrGener.PhiPn = erogazione.PhiPn
        distrComune.Frh = distrUtenza.Frh
        distrPrim.Frh = distrUtenza.Frh
        distrGener.Frh = distrUtenza.Frh

        Me.CalcGiorniAtt()

        Me.CalcThetaWdistr()

        ' Air-side temperatures and Fve are skipped for service 1.
        If mBservizio <> 1 Then
            Me.CalcThetaAdistr()
            Me.CalcFveDistr()
        End If

        ' The simplified user-distribution losses are rebuilt only for services 0 and 2, and only
        ' when BcalcSempl is 1.
        If mBservizio = 0 Or mBservizio = 2 Then
            If distrUtenza.BcalcSempl = 1 Then
                Me.CalcQlwuSempl()

            End If
        End If

        distrUtenza.CalcQin()
        For n As Integer = 1 To 12
            distrComune.Qout(n) = distrUtenza.Qin(n)
        Next
        distrComune.CalcQin()

        For n As Integer = 1 To 12
            distrPrim.Qout(n) = distrComune.Qin(n)
        Next
        distrPrim.CalcQin()

        For n As Integer = 1 To 12
            accumulo.Qout(n) = distrPrim.Qin(n)
        Next
        accumulo.CalcQin()

        For n As Integer = 1 To 12
            distrGener.Qout(n) = accumulo.Qin(n)
        Next
        distrGener.CalcQin()

        For n As Integer = 1 To 12
            generazione.Qout(n) = distrGener.Qin(n)
        Next

        CalcThetaWgen()

        Select Case mBservizio

            ' A non-electric uta adds its Qnd to the generator output; an electric one is counted
            ' in CalcQel instead.
            Case 0, 2
                If uta.Belettr = 0 Then
                    uta.CalcQnd()
                    For n As Integer = 1 To 12
                        generazione.Qout(n) += uta.Qnd(n)
                    Next

                End If

            Case 1

                ' Each auxW entry names a generator by its 1-based IndGen. Out-of-range indices
                ' are skipped; otherwise that generator's monthly Qout is copied into the entry.
                For Each x As ClsAuxDistr In distrGener.auxW
                    If x.IndGen > 0 And x.IndGen <= generazione.generatori.Count Then
                        For i As Integer = 1 To 12
                            x(i) = generazione.generatori(x.IndGen - 1).Qout(i)
                        Next
                    End If
                Next
            Case 3
                'raffrescamento
                Me.CalcQv()
                ' The need from CalcQv is added on top of what the distribution chain delivered.
                For n As Integer = 1 To 12

                    generazione.Qout(n) += mQv(n)
                Next

        End Select
        ' This runs after CalcThetaWgen, so every generator gets the generation-level return
        ' temperature and the supply temperature held in generazione's default indexer.
        For Each g As ClsGeneratore In generazione.generatori
            For n As Integer = 1 To 12
                g.ThetaWr(n) = generazione.ThetaWr(n)
                g.ThetaWf(n) = generazione(n)
            Next
        Next

    End Sub
    ''' <summary>
    ''' Rebuilds the user-distribution losses from each water circuit's efficiency: loss =
    ''' regol(n).Qin × (1 − Eta)/Eta, so 1000 at Eta 0.9 gives 111.1. Regulation item n is paired
    ''' with water circuit n, so regol needs at least as many items as circAcqua. Circuits with Eta
    ''' ≤ 0 add nothing.
    ''' </summary>
    Private Sub CalcQlwuSempl()
        For n As Integer = 1 To 12
            distrUtenza.Qlw(n) = 0
        Next
        For n As Integer = 0 To distrUtenza.circAcqua.Count - 1
            Dim Eta As Double
            Eta = distrUtenza.circAcqua(n).EtaW
            If Eta > 0 Then
                For n2 As Integer = 1 To 12
                    distrUtenza.Qlw(n2) += regol(n).Qin(n2) * (1 - Eta) / Eta
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' Monthly need = (1.361 × H − 58.54) × mqve × rhoAria × 24 × active days / 3600, clamped at 0.
    ''' With H = 40 the first factor is −4.1, so the month gives 0; with H = 60 it is 23.12.
    ''' </summary>
    Private Sub CalcQv()

        mQvTot = 0
        For n As Integer = 1 To 12

            mQvmh(n) = 1.361 * prog.Clima.H(n) - 58.54
            mQv(n) = mQvmh(n) * mqve * rhoAria * 24 * mGiorniAtt(n) / 3600
            If mQv(n) < 0 Then

                mQv(n) = 0
            End If
            mQvTot += mQv(n)
        Next
    End Sub

    ''' <summary>
    ''' Takes water circuit 0 of the generator distribution as the generation supply temperature
    ''' (default indexer), return temperature and flow. Generation then derives its own
    ''' temperatures.
    ''' </summary>
    Public Sub CalcThetaWgen()
        For n As Integer = 1 To 12
            generazione(n) = distrGener.circAcqua(0).ThetaWf(n)
            generazione.ThetaWr(n) = distrGener.circAcqua(0).ThetaWr(n)
            generazione.Vavg(n) = distrGener.circAcqua(0)(n)
        Next

        generazione.CalcThetaW()
    End Sub

    ''' <summary>
    ''' Must follow CalcQgnOut. Generation computes its input, CalcQp derives the system figures,
    ''' and mEta = mQoutTot over the generators' primary energy; for example 1000 / (900 + 300) =
    ''' 0.83. Zero primary energy gives 0.
    ''' </summary>
    Public Overrides Sub CalcQin()


        generazione.CalcQin()
        Me.CalcQp()

        If generazione.QpNrenTot + generazione.QpRenTot = 0 Then
            mEta = 0
        Else
            mEta = mQoutTot / (generazione.QpNrenTot + generazione.QpRenTot)
        End If
    End Sub
    ''' <summary>
    ''' Revalues the FV and CG electricity. The share counted with fPnr(0) and fPr(0) is removed; CG
    ''' is then charged at fpNrenCG and fpRenCG, and FV counts fully as renewable. With FV 100 and
    ''' CG 0, non-renewable drops by 100 × fPnr(0) and renewable changes by 100 − 100 × fPr(0). Each
    ''' call subtracts again, so run it once after CalcQp. Negative results are clamped to 0, and
    ''' CalcQR then refreshes totals and ratios.
    ''' </summary>
    Public Sub CalcQpCO2elRen()
        For n As Integer = 1 To 12
            mQpNren(n) -= fPnr(0) * (mQelFV(n) + mQelCG(n))
            mQpRen(n) -= fPr(0) * (mQelFV(n) + mQelCG(n))
            mQpNren(n) += mQelCG(n) * fpNrenCG
            mQpRen(n) += mQelFV(n) + mQelCG(n) * fpRenCG

            If mQpNren(n) < 0 Then

                mQpNren(n) = 0
            End If
            If mQpRen(n) < 0 Then

                mQpRen(n) = 0
            End If
        Next
        Me.CalcQR()
    End Sub

    ''' <summary>
    ''' Services above 3 start from mQin × kCO2el / 1000. The others sum the CO2 of generators whose
    ''' IndCombust and CatGen are both nonzero. Each month then adds net electricity (mQel +
    ''' mQelJoule − FV − CG) × kCO2el / 1000 and clamps the result at 0. Example: Qel 500, Joule 0
    ''' and FV 200 add 300 × kCO2el / 1000.
    ''' </summary>
    Public Sub CalcCO2()
        mCO2tot = 0
        For n As Integer = 1 To 12
            mCO2(n) = 0
        Next

        If mBservizio > 3 Then
            For n As Integer = 1 To 12
                mCO2(n) = mQin(n) * kCO2el / 1000
            Next
        Else

            For Each g As ClsGeneratore In generazione.generatori
                If g.IndCombust <> 0 And g.CatGen <> 0 Then
                    For n As Integer = 1 To 12

                        mCO2(n) += g.CO2(n)


                    Next

                End If
            Next


        End If


        For n As Integer = 1 To 12

            mCO2(n) += (mQel(n) + mQelJoule(n) - (mQelFV(n) + mQelCG(n))) * kCO2el / 1000
            If mCO2(n) < 0 Then
                mCO2(n) = 0
            End If
            mCO2tot += mCO2(n)
        Next

    End Sub
    ''' <summary>
    ''' Sets the active days per month and pushes them to every stage, tank and generator; service 1
    ''' uses the full month lengths. For service 3 with bNonRisc = 1, days are capped at the month
    ''' length minus prog.Clima.Risc, so 31 days with Risc 10 allows at most 21. Generators whose
    ''' own Bservizio is 2 always get the full month.
    ''' </summary>
    Public Sub CalcGiorniAtt()
        If mBservizio = 1 Then
            For n As Integer = 1 To 12

                distrUtenza.GiorniAtt(n) = ZenvozoUtil.GiorniMese(n)
            Next
        End If

        For n As Integer = 1 To 12
            mGiorniAtt(n) = distrUtenza.GiorniAtt(n)
            If mBservizio = 3 And bNonRisc = 1 Then
                If mGiorniAtt(n) > ZenvozoUtil.GiorniMese(n) - prog.Clima.Risc(n) Then
                    mGiorniAtt(n) = ZenvozoUtil.GiorniMese(n) - prog.Clima.Risc(n)
                End If
            End If
            distrUtenza.GiorniAtt(n) = mGiorniAtt(n)
            distrComune.GiorniAtt(n) = mGiorniAtt(n)
            distrPrim.GiorniAtt(n) = mGiorniAtt(n)
            distrGener.GiorniAtt(n) = mGiorniAtt(n)
            accumulo.GiorniAtt(n) = mGiorniAtt(n)

            For Each s As ClsSerbatoio In accumulo.serbatoi
                s.giorniAtt(n) = mGiorniAtt(n)
            Next
            uta.GiorniAtt(n) = mGiorniAtt(n)
            generazione.GiorniAtt(n) = mGiorniAtt(n)
            For Each g As ClsGeneratore In generazione.generatori
                If g.Bservizio = 2 Then

                    g.GiorniAtt(n) = ZenvozoUtil.GiorniMese(n)
                Else
                    g.GiorniAtt(n) = mGiorniAtt(n)

                End If

            Next
        Next

    End Sub


    ''' <summary>
    ''' Sets water temperatures on the distribution circuits, working upward from the user circuits,
    ''' with a different rule for each service.
    ''' </summary>
    Public Sub CalcThetaWdistr()


        Select Case mBservizio
            Case 0, 2

                ' Services 0 and 2: a common circuit's ThetaWf is the highest among its user
                ' circuits (matched by IDcom), starting from −1000 so any real value wins.
                ' Default-indexed values and PhiAvg are summed before CalcThetaFr, and a common
                ' circuit with no user circuits keeps −1000. The primary circuit does the same
                ' over all user circuits, and the generator circuit copies the primary's results.
                For n2 As Integer = 1 To distrComune.circAcqua.Count
                    Dim ct As ClsCircuito = distrComune.circAcqua(n2 - 1)
                    For i1 As Integer = 1 To 12
                        ct.ThetaWf(i1) = -1000
                        ct(i1) = 0
                        ct.PhiAvg(i1) = 0
                    Next

                    For Each c2 As ClsCircuito In distrUtenza.circAcqua
                        If c2.IDcom = n2 Then
                            For i1 As Integer = 1 To 12
                                If ct.ThetaWf(i1) < c2.ThetaWf(i1) Then
                                    ct.ThetaWf(i1) = c2.ThetaWf(i1)

                                End If

                                ct(i1) += c2(i1)
                                ct.PhiAvg(i1) += c2.PhiAvg(i1)


                            Next
                        End If
                    Next
                    ct.CalcThetaFr()
                Next

                For i1 As Integer = 1 To 12
                    distrPrim.circAcqua(0).ThetaWf(i1) = -1000
                    distrPrim.circAcqua(0)(i1) = 0
                    distrPrim.circAcqua(0).PhiAvg(i1) = 0
                Next
                For Each c2 As ClsCircuito In distrUtenza.circAcqua
                    For i1 As Integer = 1 To 12

                        If distrPrim.circAcqua(0).ThetaWf(i1) < c2.ThetaWf(i1) Then
                            distrPrim.circAcqua(0).ThetaWf(i1) = c2.ThetaWf(i1)
                        End If

                        distrPrim.circAcqua(0)(i1) += c2(i1)
                        distrPrim.circAcqua(0).PhiAvg(i1) += c2.PhiAvg(i1)
                    Next
                Next
                distrPrim.circAcqua(0).CalcThetaFr()
                For i1 As Integer = 1 To 12
                    distrGener.circAcqua(0).ThetaAvg(i1) = distrPrim.circAcqua(0).ThetaAvg(i1)
                    distrGener.circAcqua(0).ThetaWr(i1) = distrPrim.circAcqua(0).ThetaWr(i1)
                    distrGener.circAcqua(0).ThetaWf(i1) = distrPrim.circAcqua(0).ThetaWf(i1)
                    distrGener.circAcqua(0)(i1) = distrPrim.circAcqua(0)(i1)
                    distrGener.circAcqua(0).PhiAvg(i1) = distrPrim.circAcqua(0).PhiAvg(i1)
                Next
            ' Service 1 uses fixed temperatures: each level's thetaAcsUte, and for the generator
            ' level the first generator's ThetaAcs when there is one.
            Case 1

                For Each c1 As ClsCircuito In distrUtenza.circAcqua
                    For i1 As Integer = 1 To 12
                        c1.ThetaAvg(i1) = distrUtenza.thetaAcsUte
                    Next
                Next
                For Each c1 As ClsCircuito In distrComune.circAcqua
                    For i1 As Integer = 1 To 12
                        c1.ThetaAvg(i1) = distrComune.thetaAcsUte
                    Next
                Next

                For i1 As Integer = 1 To 12
                    distrPrim.circAcqua(0).ThetaAvg(i1) = distrPrim.thetaAcsUte
                Next
                If generazione.generatori.Count > 0 Then
                    For i1 As Integer = 1 To 12
                        distrGener.circAcqua(0).ThetaAvg(i1) = generazione.generatori(0).ThetaAcs
                    Next
                End If

                For Each g As ClsGeneratore In generazione.generatori
                    For i1 As Integer = 1 To 12
                        g.ThetaWavg(i1) = g.ThetaAcs
                    Next
                Next
            ' Service 3: in active months, each common circuit starts from the first positive
            ' ThetaAvg among all user circuits. It then takes the lowest ThetaAvg of its own user
            ' circuits whose zone at the same position in prog.edif.zoneH has RaffrImp above 0.
            ' Inactive months get 0, and flows are summed from the linked circuits. If no user
            ' circuit is positive in an active month, the earlier value remains.
            Case 3

                For n2 As Integer = 1 To distrComune.circAcqua.Count
                    Dim cc As ClsCircuito = distrComune.circAcqua(n2 - 1)
                    For i1 As Integer = 1 To 12
                        If mGiorniAtt(i1) > 0 Then
                            For Each c2 As ClsCircuito In distrUtenza.circAcqua
                                If c2.ThetaAvg(i1) > 0 Then
                                    cc.ThetaAvg(i1) = c2.ThetaAvg(i1)
                                    Exit For
                                End If
                            Next
                        Else
                            cc.ThetaAvg(i1) = 0
                        End If
                        cc(i1) = 0
                    Next

                    For i1 As Integer = 1 To 12
                        For n3 As Integer = 1 To distrUtenza.circAcqua.Count
                            Dim cu As ClsCircuito = distrUtenza.circAcqua(n3 - 1)
                            If cu.IDcom = n2 Then
                                If mGiorniAtt(i1) > 0 And prog.edif.zoneH(n3 - 1).RaffrImp(i1) > 0 AndAlso cc.ThetaAvg(i1) > cu.ThetaAvg(i1) Then
                                    cc.ThetaAvg(i1) = cu.ThetaAvg(i1)
                                    cc.ThetaWr(i1) = cu.ThetaWr(i1)
                                    cc.ThetaWf(i1) = cu.ThetaWf(i1)
                                End If
                                cc(i1) += cu(i1)
                            End If
                        Next
                    Next
                Next

                ' The primary circuit uses the 100 sentinel and the minimum over all user
                ' circuits, with no check on zones or positive values. The generator circuit
                ' copies it.
                For i1 As Integer = 1 To 12
                    If mGiorniAtt(i1) > 0 Then
                        distrPrim.circAcqua(0).ThetaAvg(i1) = 100
                    Else
                        distrPrim.circAcqua(0).ThetaAvg(i1) = 0
                    End If
                    distrPrim.circAcqua(0)(i1) = 0
                Next

                For i1 As Integer = 1 To 12
                    For Each c2 As ClsCircuito In distrUtenza.circAcqua
                        If mGiorniAtt(i1) > 0 AndAlso distrPrim.circAcqua(0).ThetaAvg(i1) > c2.ThetaAvg(i1) Then
                            distrPrim.circAcqua(0).ThetaAvg(i1) = c2.ThetaAvg(i1)
                            distrPrim.circAcqua(0).ThetaWr(i1) = c2.ThetaWr(i1)
                            distrPrim.circAcqua(0).ThetaWf(i1) = c2.ThetaWf(i1)
                        End If
                        distrPrim.circAcqua(0)(i1) += c2(i1)
                    Next
                    distrGener.circAcqua(0).ThetaAvg(i1) = distrPrim.circAcqua(0).ThetaAvg(i1)
                    distrGener.circAcqua(0).ThetaWr(i1) = distrPrim.circAcqua(0).ThetaWr(i1)
                    distrGener.circAcqua(0).ThetaWf(i1) = distrPrim.circAcqua(0).ThetaWf(i1)
                    distrGener.circAcqua(0)(i1) = distrPrim.circAcqua(0)(i1)
                Next

        End Select


    End Sub

    ''' <summary>
    ''' Electricity starts from mQaux and adds the input of each generator with IndCombust 0 that is
    ''' not Telerisc. That input is QHin for service-2 generators in a service-0 system, is counted
    ''' as Joule for ScaldaAcqua, and is Qin otherwise. The uta's humidification electricity is
    ''' always added, and its Qnd is added when the uta is electric.
    ''' </summary>
    Private Sub CalcQel()
        For n As Integer = 1 To 12
            mQelJoule(n) = 0
            mQel(n) = mQaux(n)
        Next

        For Each g As ClsGeneratore In generazione.generatori
            If g.IndCombust = 0 And g.CatGen <> ClsGeneratore.EnumCatGen.Telerisc Then
                If mBservizio = 0 And g.Bservizio = 2 Then
                    For n As Integer = 1 To 12
                        mQel(n) += g.QHin(n)
                    Next
                ElseIf g.CatGen = ClsGeneratore.EnumCatGen.ScaldaAcqua Then
                    For n As Integer = 1 To 12
                        mQelJoule(n) += g.Qin(n)
                    Next
                Else
                    For n As Integer = 1 To 12
                        mQel(n) += g.Qin(n)
                    Next
                End If
            End If
        Next

        For n As Integer = 1 To 12
            mQel(n) += uta.QhumEl(n)
            If uta.Belettr = 1 Then
                mQel(n) += uta.Qnd(n)
            End If
        Next

        mQelTot = 0
        mQelJouleTot = 0
        For n As Integer = 1 To 12
            mQelTot += mQel(n)
            mQelJouleTot += mQelJoule(n)
        Next
    End Sub

    ''' <summary>
    ''' Primary energy per month. Below service 4 it is generation's primary energy plus the
    ''' auxiliary energy not already inside generazione.Qaux at fPnr(0) and fPr(0); mQaux 50 with
    ''' generazione.Qaux 20 adds 30 × fPnr(0). An electric uta adds its own primary energy. For
    ''' services 4 and 5 it is mQin at the same factors. Electricity, CO2 and ratios are then
    ''' refreshed in that order.
    ''' </summary>
    Public Sub CalcQp()
        mQpNrenTot = 0
        mQpRenTot = 0
        Me.CalcQaux()

        For n As Integer = 1 To 12
            If mBservizio < 4 Then
                mQpNren(n) = generazione.QpNren(n) + (mQaux(n) - generazione.Qaux(n)) * fPnr(0)
                mQpRen(n) = generazione.QpRen(n) + (mQaux(n) - generazione.Qaux(n)) * fPr(0)
                If uta.Belettr = 1 Then
                    mQpNren(n) += uta.QpNren(n)
                    mQpRen(n) += uta.QpRen(n)
                End If
            Else
                mQpNren(n) = mQin(n) * fPnr(0)
                mQpRen(n) = mQin(n) * fPr(0)
            End If
            mQpNrenTot += mQpNren(n)
            mQpRenTot += mQpRen(n)
        Next

        Me.CalcQel()
        Me.CalcCO2()
        Me.CalcQR()
    End Sub

    ''' <summary>
    ''' Adds the electric totals to the base totals. mQvTot is rebuilt only for service 3, the only
    ''' service for which mQv is filled.
    ''' </summary>
    Public Overrides Sub CalcQtot()
        MyBase.CalcQtot()
        mQelTot = 0
        mQelJouleTot = 0
        mQelFVtot = 0
        mQelCGtot = 0

        For n As Integer = 1 To 12
            mQelTot += mQel(n)
            mQelJouleTot += mQelJoule(n)
            mQelFVtot += mQelFV(n)
            mQelCGtot += mQelCG(n)
        Next

        If mBservizio = 3 Then
            mQvTot = 0
            For n As Integer = 1 To 12
                mQvTot += mQv(n)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Refreshes every level's totals, then computes the renewable share and global efficiency per
    ''' month and overall; efficiency counts useful energy plus mQv. Example: renewable 300,
    ''' non-renewable 900 and mQout 1000 give 0.25 and 0.83. Zero primary energy gives 0 for both.
    ''' </summary>
    Public Sub CalcQR()
        distrUtenza.CalcQtot()
        distrComune.CalcQtot()
        distrPrim.CalcQtot()
        distrGener.CalcQtot()
        generazione.CalcQtot()
        Me.CalcQtot()

        For n As Integer = 1 To 12
            If mQpNren(n) + mQpRen(n) = 0 Then
                mQR(n) = 0
                mEtaGl(n) = 0
            Else
                mQR(n) = mQpRen(n) / (mQpNren(n) + mQpRen(n))
                mEtaGl(n) = (mQout(n) + mQv(n)) / (mQpNren(n) + mQpRen(n))
            End If
        Next

        If mQpNrenTot + mQpRenTot = 0 Then
            mQRtot = 0
            mEtaGlTot = 0
        Else
            mQRtot = mQpRenTot / (mQpNrenTot + mQpRenTot)
            mEtaGlTot = (mQoutTot + mQvTot) / (mQpNrenTot + mQpRenTot)
        End If
    End Sub

    ''' <summary>
    ''' Sums the auxiliary energy of every stage and the uta for each month. CalcQel runs afterwards
    ''' because mQel starts from mQaux.
    ''' </summary>
    Protected Overrides Sub CalcQaux()
        mQauxTot = 0
        For n As Integer = 1 To 12
            mQaux(n) = erogazione.Qaux(n) + distrUtenza.Qaux(n) + distrComune.Qaux(n) + distrPrim.Qaux(n) + distrGener.Qaux(n) + accumulo.Qaux(n) + generazione.Qaux(n) + uta.Qaux(n)
            mQauxTot += mQaux(n)
        Next
        Me.CalcQel()
    End Sub

    Public ReadOnly Property EtaGlTot As Double
        Get
            Return mEtaGlTot
        End Get
    End Property

    ''' <summary>
    ''' Default indexer returning the monthly renewable share. Shadows hides the base class's member
    ''' of the same name.
    ''' </summary>
    Default Public Shadows ReadOnly Property QR(ByVal Index As Integer) As Double
        Get
            Return mQR(Index)
        End Get
    End Property

    Public ReadOnly Property QRtot As Double
        Get
            Return mQRtot
        End Get
    End Property

    Public ReadOnly Property EtaGl(ByVal Index As Integer) As Double
        Get
            Return mEtaGl(Index)
        End Get
    End Property

    Public Property CO2(ByVal Index As Integer) As Double
        Get
            Return mCO2(Index)
        End Get
        Set(ByVal value As Double)
            mCO2(Index) = value
        End Set
    End Property

    Public ReadOnly Property CO2tot As Double
        Get
            Return mCO2tot
        End Get
    End Property

    Public ReadOnly Property EPren As Double
        Get
            Return mEPren
        End Get
    End Property

    Public ReadOnly Property EPnren As Double
        Get
            Return mEPnren
        End Get
    End Property

    Public ReadOnly Property EPtot As Double
        Get
            Return mEPtot
        End Get
    End Property

    Public Property Qel(ByVal Index As Integer) As Double
        Get
            Return mQel(Index)
        End Get
        Set(ByVal value As Double)
            mQel(Index) = value
        End Set
    End Property

    Public ReadOnly Property QelTot As Double
        Get
            Return mQelTot
        End Get
    End Property

    Public Property QelJoule(ByVal Index As Integer) As Double
        Get
            Return mQelJoule(Index)
        End Get
        Set(ByVal value As Double)
            mQelJoule(Index) = value
        End Set
    End Property

    Public ReadOnly Property QelJouleTot As Double
        Get
            Return mQelJouleTot
        End Get
    End Property

    Public Property Qv(ByVal Index As Integer) As Double
        Get
            Return mQv(Index)
        End Get
        Set(ByVal value As Double)
            mQv(Index) = value
        End Set
    End Property

    Public ReadOnly Property QvTot As Double
        Get
            Return mQvTot
        End Get
    End Property

    ''' <summary>
    ''' Setting the flow reruns the whole CalcQgnOut chain, so the assignment changes every stage's
    ''' results.
    ''' </summary>
    Public Property Qve As Double
        Get
            Return mqve
        End Get
        Set(ByVal value As Double)
            mqve = value
            Me.CalcQgnOut()
        End Set
    End Property

    Public Property QelFV(ByVal Index As Integer) As Double
        Get
            Return mQelFV(Index)
        End Get
        Set(ByVal value As Double)
            mQelFV(Index) = value
        End Set
    End Property

    Public Property QelCG(ByVal Index As Integer) As Double
        Get
            Return mQelCG(Index)
        End Get
        Set(ByVal value As Double)
            mQelCG(Index) = value
        End Set
    End Property

    Public ReadOnly Property QelFVtot As Double
        Get
            Return mQelFVtot
        End Get
    End Property

    Public ReadOnly Property QelCGtot As Double
        Get
            Return mQelCGtot
        End Get
    End Property

    ''' <summary>
    ''' Field initializers run after MyBase.New, so they and the checks below see the mBservizio set
    ''' through it. Services 0 and 1 get the CalcBassente efficiencies. Service 1 also fixes
    ''' erogazione.Eta at 1, sets distrPrim.Bassente and sets etaRif to 0.7.
    ''' </summary>
    Public Sub New(ByVal bs As Byte)
        MyBase.New(bs)
        If mBservizio = 1 Then
            erogazione.Eta = 1
            distrPrim.Bassente = 1
            etaRif = 0.7
            mEtaUst = 0.7
            mEtaGnSt = 0.85
        End If
        If mBservizio = 0 Then
            mEtaUst = 0.81
            mEtaGnSt = 0.95
        End If
    End Sub

    ''' <summary>
    ''' Reference generator output = QoutRif / etaRif. etaRif is 0.7 for service 1, otherwise 0.81
    ''' with no air-distribution losses, 0.83 with no water losses and 0.82 in all other cases; 1000
    ''' at 0.81 gives 1234.6. The uta Qnd or mQv is then added as in CalcQgnOut, so mQv must already
    ''' be computed. QoutTotRif sums the user-side values, and generazione.QoutTotRif the generator
    ''' ones.
    ''' </summary>
    Public Sub CalcQgnOutRif()
        If mBservizio = 1 Then
            etaRif = 0.7
        ElseIf distrUtenza.QlaTot + distrComune.QlaTot + distrPrim.QlaTot + distrGener.QlaTot = 0 Then
            etaRif = 0.81
        ElseIf distrUtenza.QlwTot + distrComune.QlwTot + distrPrim.QlwTot + distrGener.QlwTot = 0 Then
            etaRif = 0.83
        Else
            etaRif = 0.82
        End If

        For n As Integer = 1 To 12
            generazione.QoutRif(n) = QoutRif(n) / etaRif
        Next

        Select Case mBservizio
            Case 0, 2
                If uta.Belettr = 0 Then
                    uta.CalcQnd()
                    For n As Integer = 1 To 12
                        generazione.QoutRif(n) += uta.Qnd(n)
                    Next
                End If
            Case 3
                For n As Integer = 1 To 12
                    generazione.QoutRif(n) += mQv(n)
                Next
        End Select

        QoutTotRif = 0
        generazione.QoutTotRif = 0
        For n As Integer = 1 To 12
            QoutTotRif += QoutRif(n)
            generazione.QoutTotRif += generazione.QoutRif(n)
        Next
    End Sub

    ''' <summary>
    ''' Generation computes its reference inputs, then the system's reference primary-energy and
    ''' electric figures are derived from them.
    ''' </summary>
    Public Sub CalcQinRif()
        generazione.CalcQinRif()
        Me.CalcQpRif()
    End Sub

    ''' <summary>
    ''' Works like CalcQp but without the auxiliary adjustment. Services 4 and 5 use QinRif at
    ''' fPnr(0) and fPr(0).
    ''' </summary>
    Public Sub CalcQpRif()
        QpNrenTotRif = 0
        QpRenTotRif = 0

        For n As Integer = 1 To 12
            If mBservizio < 4 Then
                QpNrenRif(n) = generazione.QpNrenRif(n)
                QpRenRif(n) = generazione.QpRenRif(n)
                If uta.Belettr = 1 Then
                    QpNrenRif(n) += uta.QpNren(n)
                    QpRenRif(n) += uta.QpRen(n)
                End If
            Else
                QpNrenRif(n) = QinRif(n) * fPnr(0)
                QpRenRif(n) = QinRif(n) * fPr(0)
            End If
            QpNrenTotRif += QpNrenRif(n)
            QpRenTotRif += QpRenRif(n)
        Next

        Me.CalcQelRif()
    End Sub

    ''' <summary>
    ''' Works like CalcQel but starts from 0 and adds uta.Qaux instead of mQaux, with no separate
    ''' QHin case for service-2 generators.
    ''' </summary>
    Private Sub CalcQelRif()
        For n As Integer = 1 To 12
            QelRif(n) = 0
            QelJouleRif(n) = 0
        Next

        For Each g As ClsGeneratore In generazione.generatori
            If g.IndCombust = 0 And g.CatGen <> ClsGeneratore.EnumCatGen.Telerisc Then
                If g.CatGen = ClsGeneratore.EnumCatGen.ScaldaAcqua Then
                    For n As Integer = 1 To 12
                        QelJouleRif(n) += g.QinRif(n)
                    Next
                Else
                    For n As Integer = 1 To 12
                        QelRif(n) += g.QinRif(n)
                    Next
                End If
            End If
        Next

        For n As Integer = 1 To 12
            QelRif(n) += uta.QhumEl(n) + uta.Qaux(n)
            If uta.Belettr = 1 Then
                QelRif(n) += uta.Qnd(n)
            End If
        Next

        QelTotRif = 0
        For n As Integer = 1 To 12
            QelTotRif += QelRif(n)
        Next
    End Sub

    ''' <summary>
    ''' Reference counterpart of CalcQpCO2elRen that also computes the monthly share and efficiency
    ''' inline. The overall ratios are updated only when total primary energy is positive; otherwise
    ''' they keep their earlier values. Efficiency pairs QoutRif with the actual mQv.
    ''' </summary>
    Public Sub CalcQpCO2elRenRif()
        QpNrenTotRif = 0
        QpRenTotRif = 0
        QelFVtotRif = 0
        QelCGtotRif = 0

        For n As Integer = 1 To 12
            QpNrenRif(n) -= fPnr(0) * (QelFVrif(n) + QelCGrif(n))
            QpRenRif(n) -= fPr(0) * (QelFVrif(n) + QelCGrif(n))
            QpNrenRif(n) += QelCGrif(n) * fpNrenCG
            QpRenRif(n) += QelFVrif(n) + QelCGrif(n) * fpRenCG

            If QpNrenRif(n) < 0 Then
                QpNrenRif(n) = 0
            End If
            If QpRenRif(n) < 0 Then
                QpRenRif(n) = 0
            End If

            If QpNrenRif(n) + QpRenRif(n) = 0 Then
                QRrif(n) = 0
                etaGlRif(n) = 0
            Else
                QRrif(n) = QpRenRif(n) / (QpNrenRif(n) + QpRenRif(n))
                etaGlRif(n) = (QoutRif(n) + mQv(n)) / (QpNrenRif(n) + QpRenRif(n))
            End If

            QpNrenTotRif += QpNrenRif(n)
            QpRenTotRif += QpRenRif(n)
            QelFVtotRif += QelFVrif(n)
            QelCGtotRif += QelCGrif(n)
        Next

        If QpNrenTotRif + QpRenTotRif > 0 Then
            QRtotRif = QpRenTotRif / (QpNrenTotRif + QpRenTotRif)
            etaGlTotRif = (QoutTotRif + mQvTot) / (QpNrenTotRif + QpRenTotRif)
        End If
    End Sub

    ''' <summary>
    ''' Uses the same etaClass selection as CalcQgnOutRif, but adds no uta or mQv terms.
    ''' </summary>
    Public Sub CalcQgnOutClass()
        If mBservizio = 1 Then
            etaClass = 0.7
        ElseIf distrUtenza.QlaTot + distrComune.QlaTot + distrPrim.QlaTot + distrGener.QlaTot = 0 Then
            etaClass = 0.81
        ElseIf distrUtenza.QlwTot + distrComune.QlwTot + distrPrim.QlwTot + distrGener.QlwTot = 0 Then
            etaClass = 0.83
        Else
            etaClass = 0.82
        End If

        For n As Integer = 1 To 12
            generazione.QoutClass(n) = QoutClass(n) / etaClass
        Next

        QoutTotClass = 0
        generazione.QoutTotClass = 0
        For n As Integer = 1 To 12
            QoutTotClass += QoutClass(n)
            generazione.QoutTotClass += generazione.QoutClass(n)
        Next
    End Sub

    ''' <summary>
    ''' Generation computes its class inputs, then the system's class primary energy is derived from
    ''' them.
    ''' </summary>
    Public Sub CalcQinClass()
        generazione.CalcQinClass()
        Me.CalcQpClass()
    End Sub

    ''' <summary>
    ''' Takes generation's class primary energy without uta terms; services 4 and 5 use QinClass at
    ''' fPnr(0) and fPr(0). QpNrenTot199 is copied from generation.
    ''' </summary>
    Public Sub CalcQpClass()
        QpNrenTotClass = 0
        QpRenTotClass = 0

        For n As Integer = 1 To 12
            If mBservizio < 4 Then
                QpNrenClass(n) = generazione.QpNrenClass(n)
                QpRenClass(n) = generazione.QpRenClass(n)
            Else
                QpNrenClass(n) = QinClass(n) * fPnr(0)
                QpRenClass(n) = QinClass(n) * fPr(0)
            End If
            QpNrenTotClass += QpNrenClass(n)
            QpRenTotClass += QpRenClass(n)
        Next

        QpNrenTot199 = generazione.QpNrenTot199
    End Sub

End Class
