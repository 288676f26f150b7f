Imports System.Reflection
Imports System.Windows.Forms
Imports torvemex.base
Imports Xunit
Imports Leto

''' <summary>
''' Behind the main window: a zone's data typed into FrmUte, and the primary-energy factors of a
''' project made with File > Nuovo.
''' </summary>
Public Class NuovoProgTests
    Implements IDisposable
    Private ReadOnly d As Dialoghi
    Private ReadOnly main As FrmMainLeto

    Public Sub New()
        Progetto.Avvia()
        Progetto.Nuovo()
        d = New Dialoghi
        main = Global.Leto.My.MyProject.Forms.FrmMainLeto
        main.Show()
        Application.DoEvents()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not main.IsDisposed Then main.Close()
        d.Dispose()
    End Sub

    ''' <summary>Types testo over the box's text one key at a time, as the TextBox does with each key the form lets through.</summary>
    Private Shared Sub Digita(t As TextBox, testo As String)
        t.SelectAll()
        For Each c In testo
            Dim e As New KeyPressEventArgs(c)
            GetType(Control).GetMethod("OnKeyPress", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(t, {e})
            If Not e.Handled AndAlso e.KeyChar <> ControlChars.NullChar Then t.SelectedText = e.KeyChar
        Next
    End Sub

    ''' <summary>FrmUte keeps what is typed (a letter refused) while the height and the monthly gains follow.</summary>
    <Fact>
    Public Sub DatiDellaZonaDigitati()
        main.trvProg.SelectedNode = main.trvProg.Nodes(0).Nodes("ndInv").Nodes("ndZoneH").Nodes(0)
        Application.DoEvents()
        Dim f = main.MdiChildren.OfType(Of FrmUte).Single(Function(x) x.Visible), z = modLeto.Prog.edif.zoneH(0)
        Dim gennaio = f.grdQsens.Rows(0).Cells(0).Value
        Digita(f.txtVolL, "300")
        Digita(f.txtVolN, "240")
        Digita(f.txtAreaN, "8x5,5") ' the letter is refused, the comma typed as a point (ZenvozoUtil.Reali)
        Assert.Equal({"300", "240", "85.5", "2,81"}, {f.txtVolL.Text, f.txtVolN.Text, f.txtAreaN.Text, f.txtAlt.Text})
        Assert.Equal({300, 240, 85.5}, {z.VolL, z.VolN, z.AreaN})
        Assert.NotEqual(gennaio, f.grdQsens.Rows(0).Cells(0).Value)
        Assert.Equal(z.QHint(1).ToString("0"), f.grdQsens.Rows(0).Cells(0).Value)
    End Sub

    ''' <summary>File > Nuovo, the factors unset as at the program's start: the building computes with the standard ones, as saved and reopened.</summary>
    <Fact>
    Public Sub NuovoProgettoConIFattoriStandard()
        Array.Clear(fPnr, 0, fPnr.Length) : Array.Clear(fPr, 0, fPr.Length)
        main.mnuNuovo.PerformClick()
        With modLeto.Prog.edif
            modLeto.Prog.Clima.Sigla = "TO" : modLeto.Prog.Clima.ID = 2
            .AddZonaH()
            .zoneH(0).DestUso = 1 : .zoneH(0).AreaN = 100 : .zoneH(0).VolN = 300 : .zoneH(0).AreaTot = 100
            .AggNuovoImp(0)
            .zoneH(0).maxImpRisc(0) = 1
            .impRisc(0).emiss(0).IDcat = 1 : .impRisc(0).emiss(0).Btipo = 2 : .impRisc(0).regol(0).IDreg = 4 : .impRisc(0).regol(0).CarReg = 1
            Dim cald As New ClsCaldaia(0) With {.descr = "Caldaia"}
            .impRisc(0).generazione.generatori.Add(cald)
            cald.TipoCalc = 1 : cald.TipoGen = 1 : cald.IndCombust = 1 : cald.PhiPn = 24
        End With
        Progetto.Calcola(modLeto.Prog)
        Dim ep = {modLeto.Prog.edif.EPnren, modLeto.Prog.edif.EPtot}
        modIO.sFile = IO.Path.Combine(Avvio.Cartella, "nuovo.leto")
        d.Attendi(modIO.SalvaProgLeto())
        d.Attendi(modIO.ApriProgLeto())
        Assert.True(ep(0) > 0)
        Assert.Equal(ep, {modLeto.Prog.edif.EPnren, modLeto.Prog.edif.EPtot})
    End Sub
End Class
