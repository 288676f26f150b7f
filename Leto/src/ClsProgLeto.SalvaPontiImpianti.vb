' Writes the building model held in Me.edif through an already open OleDb connection:
' thermal-bridge joints, ground-contact elements, emission units, generators, plant systems, peak
' heating loads, transports, photovoltaics, lighting and loads. Each routine walks one collection,
' numbers its items from 1 in list order and passes that number to the item's own Salva, so rows
' are keyed by position. Zones are numbered with all zoneH zones first (1..zoneH.Count) and zoneU
' zones after them, offset by zoneH.Count. Many loops advance FrmMainLeto.prgSalva and call
' DoEvents so the form keeps repainting during a long save.
Imports System.Data.OleDb

Partial Public Class ClsProgLeto
    Inherits torvemex.base.ClsProg

#Region "Sub Routine"

    ''' <summary>
    ''' Two passes. First the edif.PonProg joints are saved through their own Salva into "ponti",
    ''' numbered 1..PonProg.Count. Then every structure's joints go through SalvaPonProg with a zone
    ''' number and a structure code: 0 for the external structure, 1..zoneU.Count for internal
    ''' structures, zoneU.Count+1+ti for internal partitions, and negative codes for ground
    ''' structures.
    ''' </summary>
    Private Sub SalvaPonti(ByVal cnn As OleDbConnection)
        Dim Cmd As New OleDbCommand("", cnn)
        Dim n As Integer = 0
        For Each pon As torvemex.base.ClsGiunto In Me.edif.PonProg
            n += 1
            pon.Salva(cnn, n, 0, "ponti", 0)
            Try
                ' A WinForms ProgressBar throws when Value would pass Maximum. The empty Catch
                ' lets the save continue once the bar is full.
                FrmMainLeto.prgSalva.Value += 1
            Catch ex As Exception
            End Try
            ' Lets the UI process pending messages between saves, so the progress bar and label
            ' actually update.
            System.Windows.Forms.Application.DoEvents()
        Next
        ' The second pass restarts numbering at 1. From here n keeps growing across every zone and
        ' structure, giving each joint in this pass a distinct sequence number.
        n = 0
        Dim nZoneH, idZ As Integer
        Dim zona As ClsZona
        Dim strutt As ClsStrutt
        nZoneH = Me.edif.zoneH.Count
        For idZ = 1 To nZoneH
            ' zoneH is zero-based, while idZ is the 1-based zone number written with each joint.
            zona = Me.edif.zoneH(idZ - 1)
            strutt = zona.struttEst
            For Each pon As torvemex.base.ClsGiunto In strutt.ponti
                n += 1
                SalvaPonProg(cnn, pon, idZ, 0, n)
                Try
                    FrmMainLeto.prgSalva.Value += 1
                Catch ex As Exception
                End Try
                System.Windows.Forms.Application.DoEvents()
            Next
            ' The bound is edif.zoneU.Count, not struttInt.Count, so each zoneH zone must hold at
            ' least one struttInt entry per zoneU zone, or Item(i - 1) throws. Code i ties the
            ' structure to the i-th zoneU zone.
            For i As Integer = 1 To Me.edif.zoneU.Count
                strutt = zona.struttInt.Item(i - 1)
                For Each pon As torvemex.base.ClsGiunto In strutt.ponti
                    n += 1
                    SalvaPonProg(cnn, pon, idZ, i, n)
                    Try
                        FrmMainLeto.prgSalva.Value += 1
                    Catch ex As Exception
                    End Try
                    System.Windows.Forms.Application.DoEvents()
                Next
            Next
            For ti As Integer = 0 To zona.divInt.Count - 1
                strutt = zona.divInt.Item(ti)
                For Each pon As torvemex.base.ClsGiunto In strutt.ponti
                    n += 1
                    ' Partitions are coded after the internal structures so the two ranges never
                    ' overlap. Example: with 3 zoneU zones, partition ti=0 gets code 4 and ti=1
                    ' gets code 5.
                    SalvaPonProg(cnn, pon, idZ, Me.edif.zoneU.Count + 1 + ti, n)
                    Try
                        FrmMainLeto.prgSalva.Value += 1
                    Catch ex As Exception
                    End Try
                    System.Windows.Forms.Application.DoEvents()
                Next
            Next
            ' With BsemplTerr = 1 the zone has exactly two ground structures, coded -1 and -2.
            ' Otherwise the i-th controterra element is coded -i. The codes overlap between the
            ' two branches, but only one branch runs per zone.
            If zona.BsemplTerr = 1 Then
                strutt = zona.struttTerr
                For Each pon As torvemex.base.ClsGiunto In strutt.ponti
                    n += 1
                    SalvaPonProg(cnn, pon, idZ, -1, n)
                    Try
                        FrmMainLeto.prgSalva.Value += 1
                    Catch ex As Exception
                    End Try
                    System.Windows.Forms.Application.DoEvents()
                Next
                strutt = zona.struttVesp
                For Each pon As torvemex.base.ClsGiunto In strutt.ponti
                    n += 1
                    SalvaPonProg(cnn, pon, idZ, -2, n)
                    Try
                        FrmMainLeto.prgSalva.Value += 1
                    Catch ex As Exception
                    End Try
                    System.Windows.Forms.Application.DoEvents()
                Next
            Else
                For i As Integer = 1 To zona.controterra.Count
                    For Each pon As torvemex.base.ClsGiunto In zona.controterra(i - 1).ponti
                        n += 1
                        SalvaPonProg(cnn, pon, idZ, -i, n)
                        Try
                            FrmMainLeto.prgSalva.Value += 1
                        Catch ex As Exception
                        End Try
                        System.Windows.Forms.Application.DoEvents()
                    Next
                Next
            End If
        Next
        ' zoneU zones come after all zoneH zones. Example: with 2 zoneH zones, the first zoneU
        ' zone is written as zone 3. Only their external and ground structures are saved here, and
        ' n continues from the zoneH pass.
        For idZ = 1 To Me.edif.zoneU.Count
            zona = Me.edif.zoneU(idZ - 1)
            strutt = zona.struttEst
            For Each pon As torvemex.base.ClsGiunto In strutt.ponti
                n += 1
                SalvaPonProg(cnn, pon, idZ + Me.edif.zoneH.Count, 0, n)
                Try
                    FrmMainLeto.prgSalva.Value += 1
                Catch ex As Exception
                End Try
                System.Windows.Forms.Application.DoEvents()
            Next
            If zona.BsemplTerr = 1 Then
                strutt = zona.struttTerr
                For Each pon As torvemex.base.ClsGiunto In strutt.ponti
                    n += 1
                    SalvaPonProg(cnn, pon, idZ + Me.edif.zoneH.Count, -1, n)
                    Try
                        FrmMainLeto.prgSalva.Value += 1
                    Catch ex As Exception
                    End Try
                    System.Windows.Forms.Application.DoEvents()
                Next
                strutt = zona.struttVesp
                For Each pon As torvemex.base.ClsGiunto In strutt.ponti
                    n += 1
                    SalvaPonProg(cnn, pon, idZ + Me.edif.zoneH.Count, -2, n)
                    Try
                        FrmMainLeto.prgSalva.Value += 1
                    Catch ex As Exception
                    End Try
                    System.Windows.Forms.Application.DoEvents()
                Next
            Else
                For i As Integer = 1 To zona.controterra.Count
                    For Each pon As torvemex.base.ClsGiunto In zona.controterra(i - 1).ponti
                        n += 1
                        SalvaPonProg(cnn, pon, idZ + Me.edif.zoneH.Count, -i, n)
                        Try
                            FrmMainLeto.prgSalva.Value += 1
                        Catch ex As Exception
                        End Try
                        System.Windows.Forms.Application.DoEvents()
                    Next
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' Saves each controterra element with the same zone numbering as SalvaPonti and its 1-based
    ''' position i, which matches the -i code its joints receive there. Only zones with BsemplTerr =
    ''' 0 are saved.
    ''' </summary>
    Private Sub SalvaControterra(ByVal cnn As OleDbConnection)
        Dim zona As ClsZona
        Dim idZ As Integer
        For idZ = 1 To Me.edif.zoneH.Count
            zona = Me.edif.zoneH(idZ - 1)
            If zona.BsemplTerr = 0 Then
                For i As Integer = 1 To zona.controterra.Count
                    zona.controterra.Item(i - 1).Salva(cnn, idZ, i)
                    Try
                        FrmMainLeto.prgSalva.Value += 1
                    Catch ex As Exception
                    End Try
                    System.Windows.Forms.Application.DoEvents()
                Next
            End If
        Next
        For idZ = 1 To Me.edif.zoneU.Count
            zona = Me.edif.zoneU(idZ - 1)
            If zona.BsemplTerr = 0 Then
                For i As Integer = 1 To zona.controterra.Count
                    zona.controterra.Item(i - 1).Salva(cnn, idZ + Me.edif.zoneH.Count, i)
                    Try
                        FrmMainLeto.prgSalva.Value += 1
                    Catch ex As Exception
                    End Try
                    System.Windows.Forms.Application.DoEvents()
                Next
            End If
        Next
    End Sub
    ''' <summary>
    ''' Heating and cooling emission units are each numbered from 1 independently, so the same index
    ''' appears once in each list.
    ''' </summary>
    Private Sub SalvaEmissProg(ByVal cnn As OleDbConnection)
        Dim i As Integer = 0
        For Each Emi As ClsEmissione In Me.edif.EmissRisc
            i += 1
            Emi.Salva(cnn, i, 0)
        Next

        i = 0
        For Each Emi As ClsEmissione In Me.edif.EmissRaffr
            i += 1
            Emi.Salva(cnn, i, 0)
        Next

    End Sub

    'Salva i Generatori in oggetti programma
    Private Sub SalvaGenProg(ByVal cnn As OleDbConnection)
        ' Heating and hot-water generators are dispatched on CatGen and cast to their concrete
        ' class, because each class's Salva takes different arguments. A category with no Case is
        ' skipped without being saved.
        Dim i As Integer = 0
        For Each gen As ClsGeneratore In Me.edif.GenRisc
            i += 1
            'Salva i generatori
            Select Case gen.CatGen
                Case ClsGeneratore.EnumCatGen.caldaia
                    CType(gen, ClsCaldaia).Salva(cnn, 0, i, 0)
                Case ClsGeneratore.EnumCatGen.PompaCalore
                    CType(gen, ClsPompaH).Salva(cnn, 0, i)
                Case ClsGeneratore.EnumCatGen.biomasse
                    CType(gen, ClsBiomasse).Salva(cnn, 0, i, 1)
                Case ClsGeneratore.EnumCatGen.cogeneratore
                    CType(gen, ClsCogeneratore).Salva(cnn, 0, i)
                Case ClsGeneratore.EnumCatGen.Telerisc
                    CType(gen, ClsTelerisc).Salva(cnn, 0, i)
                Case ClsGeneratore.EnumCatGen.SolTerm
                    CType(gen, ClsSolTerm).Salva(cnn, 0, i)
                Case ClsGeneratore.EnumCatGen.EmissDir
                    CType(gen, ClsEmissDir).Salva(cnn, 0, i)
            End Select
        Next

        i = 0
        ' Every GenRaffr item is cast to ClsPompaC without checking CatGen. Any other generator
        ' type in this list raises InvalidCastException and stops the save.
        For Each gen As ClsGeneratore In Me.edif.GenRaffr
            i += 1
            'Salva i generatori
            CType(gen, ClsPompaC).Salva(cnn, 0, i)
        Next

        i = 0
        For Each gen As ClsGeneratore In Me.edif.GenAcs
            i += 1
            'Salva i generatori
            Select Case gen.CatGen
                Case ClsGeneratore.EnumCatGen.caldaia
                    CType(gen, ClsCaldaia).Salva(cnn, 0, i, 0)
                Case ClsGeneratore.EnumCatGen.PompaCalore
                    CType(gen, ClsPompaH).Salva(cnn, 0, i)
                Case ClsGeneratore.EnumCatGen.biomasse
                    CType(gen, ClsBiomasse).Salva(cnn, 0, i, 1)
                Case ClsGeneratore.EnumCatGen.cogeneratore
                    CType(gen, ClsCogeneratore).Salva(cnn, 0, i)
                Case ClsGeneratore.EnumCatGen.Telerisc
                    CType(gen, ClsTelerisc).Salva(cnn, 0, i)
                Case ClsGeneratore.EnumCatGen.SolTerm
                    CType(gen, ClsSolTerm).Salva(cnn, 0, i)
                Case ClsGeneratore.EnumCatGen.ScaldaAcqua
                    CType(gen, ClsScaldaAcqua).Salva(cnn, 0, i)
            End Select
        Next

    End Sub

    'Salva gli impianti di riscaldamento
    Private Sub SalvaImpianti(ByVal cnn As OleDbConnection)
        ' Emission units and generators are written first, then the heating, hot-water and cooling
        ' plants in that order, then the single ventilation, lighting and transport systems.
        SalvaEmissProg(cnn)
        SalvaGenProg(cnn)
        For i As Integer = 1 To Me.edif.impRisc.Count
            ' The label shows the 1-based plant number, and the progress bar restarts from 0 for
            ' each plant.
            FrmMainLeto.lblStep.Text = "Salva riscaldamento " & i
            FrmMainLeto.prgSalva.Value = 0
            Me.edif.impRisc.Item(i - 1).Salva(cnn, i)
            System.Windows.Forms.Application.DoEvents()
        Next
        'Max kW impianti
        SalvaMaxImpRisc(cnn)

        For i As Integer = 1 To Me.edif.impAcs.Count
            FrmMainLeto.lblStep.Text = "Salva acs " & i
            FrmMainLeto.prgSalva.Value = 0
            Me.edif.impAcs.Item(i - 1).Salva(cnn, i)
            System.Windows.Forms.Application.DoEvents()
        Next
        For i As Integer = 1 To Me.edif.impRaffr.Count
            FrmMainLeto.lblStep.Text = "Salva raffrescamento " & i
            FrmMainLeto.prgSalva.Value = 0
            Me.edif.impRaffr.Item(i - 1).Salva(cnn, i)
            System.Windows.Forms.Application.DoEvents()
        Next
        ' Each of the three saves has its own Try, so a failure in one does not skip the others.
        Try
            FrmMainLeto.lblStep.Text = "Salva ventilazione"
            Me.edif.impVent.Salva(cnn, 1)
        Catch ex As Exception

        End Try
        Try
            FrmMainLeto.lblStep.Text = "Salva illuminazione"
            Me.edif.impIll.Salva(cnn, 1)
        Catch ex As Exception

        End Try
        Try
            FrmMainLeto.lblStep.Text = "Salva trasporto"
            Me.edif.impTrasp.Salva(cnn, 1)
        Catch ex As Exception

        End Try


    End Sub

    'Salva i Kw massimi per Impianto Riscaldamento
    Private Sub SalvaMaxImpRisc(ByVal cnn As OleDbConnection)
        ' Checks every pair of zoneH zone i and heating plant n. A row is inserted only when
        ' maxImpRisc is positive, so zero or negative values leave no row. Each zone's maxImpRisc
        ' must have at least impRisc.Count entries. Example: zone 2, plant 1 with value 12.5 gives
        ' a row with IDzona 2 and IDimp 1.
        Dim Cmd As New OleDbCommand("", cnn)
        For i As Integer = 1 To Me.edif.zoneH.Count
            For n As Integer = 1 To Me.edif.impRisc.Count
                If Me.edif.zoneH(i - 1).maxImpRisc(n - 1) > 0 Then
                    ' The value goes through ZenvozoUtil.VirgPunto before being concatenated into
                    ' the SQL text. Both indices are 1-based.
                    Cmd.CommandText = "INSERT INTO maxImpRisc (IDzona, IDimp, MaxRisc) VALUES (" & i & ", " & n & ", " & torvemex.base.ZenvozoUtil.VirgPunto(Me.edif.zoneH(i - 1).maxImpRisc(n - 1).ToString()) & ")"
                    Cmd.ExecuteNonQuery()
                End If
            Next
        Next
    End Sub

    'Salva gli impianti di trasporto
    Private Sub SalvaTrasporto(ByVal cnn As OleDbConnection)
        ' Each transport is saved with its 1-based index. Then a pZoneTrasp link row is added for
        ' every zoneH zone whose bZona flag is positive. bZona is read at zero-based n, but the
        ' zone is stored as n + 1.
        Dim Cmd As New OleDbCommand("", cnn)
        For i As Integer = 1 To Me.edif.trasporti.Count
            Dim trasp As ClsTrasporto = Me.edif.trasporti.Item(i - 1)
            trasp.Salva(cnn, i)
            For n As Integer = 0 To Me.edif.zoneH.Count - 1
                If trasp.bZona(n) > 0 Then

                    ' A failed link insert is ignored, so the remaining links and transports are
                    ' still written.
                    Try
                        'Popola tabella pZoneTrasp
                        Cmd.CommandText = "INSERT INTO pZoneTrasp (indTrasp,indZonaH) VALUES (" & i & "," & n + 1 & ")"
                        Cmd.ExecuteNonQuery()
                    Catch ex As Exception
                    End Try
                End If
            Next
        Next
    End Sub

    'Salva i Fotovoltaici
    Private Sub SalvaFotovolt(ByVal cnn As OleDbConnection)
        ' Photovoltaic systems get 1-based positions in list order.
        Dim i As Integer = 0
        For Each fotovolt As ClsFotovolt In Me.edif.Fotovolt
            i += 1
            fotovolt.Salva(cnn, i)
        Next
    End Sub

    'Salva Illuminazione
    Private Sub SalvaIllum(ByVal cnn As OleDbConnection)
        ' i is not reset between the two loops. zoneU lighting therefore uses zone numbers
        ' zoneH.Count+1 onward, consistent with the other routines. Room number j restarts at 1 in
        ' each zone, and each room is saved with its zone's illum.Anno.
        Dim cmmd As New OleDbCommand("", cnn)
        Dim i As Integer

        'Salva Zone termiche illuminazione
        i = 0
        For Each zona As ClsZona In Me.edif.zoneH
            i += 1
            Dim j As Integer = 0
            For Each Localillum As ClsLocIllum In zona.illum.locali
                j += 1
                Localillum.Salva(cnn, i, j, zona.illum.Anno)
            Next
        Next
        'Salva Zone non termiche illuminazione e i ponti tra zone H e U
        For Each zona As ClsZona In Me.edif.zoneU
            i += 1
            Dim j As Integer = 0
            For Each Localillum As ClsLocIllum In zona.illum.locali
                j += 1
                Localillum.Salva(cnn, i, j, zona.illum.Anno)
            Next
            'ponti tra zone H e U
            For k As Integer = 0 To Me.edif.zoneH.Count - 1
                ' pZonaH is read with zero-based k, and the zoneH index is stored as k + 1.
                If zona.illum.pZonaH(k) > 0 Then
                    Try

                        ' pZoneIllum stores the zoneU zone by its own 1-based position, not the
                        ' combined zone number. Example: with 2 zoneH zones, the first zoneU zone
                        ' has i = 3 and is stored as indZonaU 1.
                        cmmd.CommandText = "INSERT INTO pZoneIllum (indZonaU,indZonaH) VALUES (" & i - Me.edif.zoneH.Count & "," & k + 1 & ")"
                        cmmd.ExecuteNonQuery()
                    Catch ex As Exception
                    End Try
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Loads in CarichiZo are saved with 1-based positions in list order.
    ''' </summary>
    Private Sub SalvaCarichi(ByVal cnn As OleDbConnection)
        Dim i As Integer = 0
        For Each carico As ClsCarico In Me.edif.CarichiZo
            i += 1
            carico.Salva(cnn, i)
        Next
    End Sub

#End Region

End Class
