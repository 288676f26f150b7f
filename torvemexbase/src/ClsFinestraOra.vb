' Models a window, French door or opaque closure that carries nine hourly shading objects built on
' the same climate: slot 0 is horizontal (Beta 0) and slots 1–8 are vertical, 45° apart. Area,
' glazing, panel and seal lengths are derived from the leaf sizes Lg, Hg, Hg2 and NrAnte, with
' Tipo and BOpa choosing the formula. The Lw and Hw setters push the new sizes into all nine
' shadings and zero Area. Apri loads a record, Salva writes the base data and then each shading
' under its slot index, and Clone rebuilds a copy from the climate of slot 1.
Partial Public Class ClsFinestraOra
    Inherits ClsFinestra
    Protected mOmbreOra() As ClsOmbreOra

    ''' <summary>
    ''' The constructor Clone calls: nine hourly shadings on the climate.
    ''' </summary>
    Public Sub New(ByVal cli As ClsClimaOra)
        MyBase.New(cli)
        ' Nine slots, 0 to 8, matching the fixed loops in Clone, Salva and the Lw/Hw setters.
        ReDim mOmbreOra(8)
        InitOmbreOra(cli)
    End Sub

    Private Sub InitOmbreOra(ByVal cli As ClsClimaOra)
        Dim j As Integer
        For j = 0 To 8
            mOmbreOra(j) = New ClsOmbreOra(cli)
            If j = 0 Then
                mOmbreOra(j).Beta = 0
            Else
                mOmbreOra(j).Beta = Math.PI / 2
                mOmbreOra(j).Gamma = (-(j - 1)) * Math.PI / 4
                If mOmbreOra(j).Gamma < -Math.PI Then
                    mOmbreOra(j).Gamma = (9 - j) * Math.PI / 4
                End If
            End If
        Next j
    End Sub

    Public Function Clone() As ClsFinestraOra
        ' The constructor already builds fresh shadings. The loop below replaces only the slots
        ' whose mNr count is positive.
        Clone = New ClsFinestraOra(mOmbreOra(1).Clima)
        With Clone
            .Descr = Descr
            .Tipo = Tipo
            .BOpa = BOpa
            .Lw = Lw
            .Hw = Hw
            .Lg = Lg
            .Hg = Hg
            .Hg2 = Hg2
            .Area = Area
            .TipoDato = TipoDato
            .U = U
            .Eps = Eps
            .Telaio = Telaio.Clone
            ' By these tests, BOpa 0 has glazing only, 1 has glazing and panel, and 2 has panel
            ' only.
            If BOpa < 2 Then
                .Trasp = Trasp.Clone
                .GiuntoTrasp = GiuntoTrasp.Clone
            End If
            If BOpa > 0 Then
                .Pann = Pann.Clone
                .GiuntoPann = GiuntoPann.Clone
            End If
            .Oscur = Oscur.Clone
            ' If TipoCalc is zero, the copy keeps the screen made by its own constructor.
            If Scherm.TipoCalc > 0 Then .Scherm = Scherm.Clone
            Dim i As Integer
            For i = 0 To 8
                .mNr(i) = mNr(i)
                If .mNr(i) > 0 Then
                    .Ombre = Ombre.Clone
                    Try
                        .mOmbreOra(i) = mOmbreOra(i).Clone
                    Catch

                    End Try
                End If
            Next i
        End With
    End Function

    Default Public Property OmbreOra(ByVal Index As Integer) As ClsOmbreOra
        Get
            Return mOmbreOra(Index)
        End Get
        Set(ByVal Value As ClsOmbreOra)
            mOmbreOra(Index) = Value
        End Set
    End Property

    Public ReadOnly Property TipoDescr() As String
        Get
            ' An opaque closure (BOpa = 2) takes precedence over the Tipo ranges.
            If BOpa = 2 Then Return "Chiusura opaca"
            Select Case Tipo
                Case 1 To 4
                    Return "Finestra"
                Case 5 To 8
                    Return "Porta-finestra"
                Case Else
                    Return "Serramento"
            End Select
        End Get
    End Property

    Overrides Sub TelaioArea()
        ' For example, Area 2.0 with glazing 1.2 and BOpa 0 gives a frame of 0.8.
        Telaio.Area = Area - If(BOpa < 2, Trasp.Area, 0) - If(BOpa > 0, Pann.Area, 0)
    End Sub

    Overrides Sub TraspArea()
        ' trasparente
        If Tipo < 9 Then
            ' Only fully glazed doors (Tipo 5–8) add the lower height Hg2. Lg 0.5, Hg 1.2, Hg2
            ' 0.6, two leaves: 0.5 × 1.8 × 2 = 1.8. Tipo 9 and above leaves the area unchanged.
            Trasp.Area = Lg * (Hg + If(BOpa = 0 And Tipo >= 5, Hg2, 0)) * NrAnte
        End If
    End Sub

    Overrides Sub PannArea()
        ' area pannello
        If Tipo < 9 Then
            Pann.Area = Lg * (Hg + If(BOpa = 2 And Tipo >= 5, Hg2, 0)) * NrAnte
        End If
    End Sub

    Overrides Sub GiuntoTraspLunghTot()
        If Tipo >= 9 Then Exit Sub
        If Tipo < 5 And BOpa = 0 Then
            GiuntoTrasp.LunghTot = 2 * (Lg + Hg) * NrAnte
        ElseIf Tipo >= 5 Then
            ' A glazed door counts two panes per leaf. With Lg 0.5, Hg 1.2, Hg2 0.6 this gives 2 ×
            ' (1 + 1.8) = 5.6 per leaf. Windows with BOpa > 0 leave LunghTot unchanged.
            GiuntoTrasp.LunghTot = If(BOpa = 0, 2 * (2 * Lg + Hg + Hg2), 2 * (Lg + Hg)) * NrAnte
        End If
    End Sub

    Overrides Sub ScriviRiga(ByRef grd As DataGridView, ByVal index As Integer)
        Dim riga As DataGridViewRow = grd.Rows(index)
        ' descritivo
        riga.HeaderCell.Value = (index + 1).ToString
        riga.Cells(0).Value = TipoDescr
        riga.Cells(1).Value = Descr
        riga.Cells(2).Value = U
        riga.Cells(3).Value = Area
        riga.Cells(4).Value = Ggln
        riga.Cells(5).Value = GglSh
        ' seleziona prima cella
        grd.CurrentCell = riga.Cells(0)
    End Sub

    Overrides Sub Apri(ByVal DR As IDataReader)
        ' elabora contenuto riga del record utilizzando la sua struttura
        MyBase.Descr = DR("descr").ToString
        Try
            ' If one column fails, the remaining assignments in this block are skipped.
            Tipo = DR("tipo")
            Lw = DR("Lw")
            Hw = DR("Hw")
            Lg = DR("Lg")
            Hg = DR("Hg")
            Hg2 = DR("Hg2")
            BOpa = DR("opa")
        Catch

        End Try
        ' Read after Lw and Hw, because their setters reset Area to 0.
        Area = DR("area")
        U = DR("U")
    End Sub

    Overrides Sub Salva(ByVal cnn As OleDb.OleDbConnection, ByVal IDzona As Integer, ByVal IDstrutt As Integer, ByVal IDfin As Integer, ByVal IDprog As Integer)
        MyBase.Salva(cnn, IDzona, IDstrutt, IDfin, IDprog)
        ' memorizza i dati degli ombreggiamenti su database
        If mOmbreOra IsNot Nothing Then
            For i As Integer = 0 To 8
                mOmbreOra(i).Salva(cnn, 0, IDfin, i)
            Next
        End If
    End Sub

    Overrides Property Lw As Double
        Get
            Return mLw
        End Get
        Set(value As Double)
            If mLw = value Then Exit Property
            mLw = value
            Try
                For i As Integer = 0 To 8
                    ' Every slot takes the new width, so the shadings match the window size.
                    mOmbreOra(i).Lw = Lw
                Next
            Catch

            End Try
            Area = 0
        End Set
    End Property

    Overrides Property Hw As Double
        Get
            Return mHw
        End Get
        Set(value As Double)
            If mHw = value Then Exit Property
            mHw = value
            Try
                For i As Integer = 0 To 8
                    mOmbreOra(i).Hw = Hw
                Next
            Catch

            End Try
            Area = 0
        End Set
    End Property
End Class
