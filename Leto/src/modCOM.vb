' Attaches the given form as an MDI child of FrmMainLeto, sizes it to FrmMainLeto.MisuraInt, then
' passes it to Prog.ColForm and ZenvozoForm.InitFormFiglio.
Imports torvemex.base
Partial Module modCom
    Public config As Integer = 2

    Public Sub Inizializza(ByRef frm As Form)
        frm.MdiParent = FrmMainLeto
        frm.Size = FrmMainLeto.MisuraInt
        Prog.ColForm(frm)
        ZenvozoForm.InitFormFiglio(frm)
    End Sub

End Module
