' Displays and edits the storage tanks of one cooling plant, chosen by the 1-based indImp. Each
' time the form is activated, Carica recomputes the zone loads and the plant, takes the plant from
' Prog.edif.impRaffr, and AggAccum refills the tank grid and the monthly grid. Clicks in the tank
' grid open, clone or delete a tank. The add button appends a new tank and passes its index to
' FrmSerbRaffr.
Imports torvemex.base
Public Class FrmImpRaffrAcc
    ''' <summary>
    ''' 1-based plant number, set by the caller before the form is shown; the plant list is read at
    ''' indImp - 1.
    ''' </summary>
    Public indImp As Integer
	''' <summary>
	''' Replaced by the plant from Prog.edif on each activation, so this initial object serves only
	''' until then.
	''' </summary>
	Private raffr As New ClsImpianto(3)
    Private bAria As Byte
    ' ------------------------------------------------------------------
    Public Sub New()
        ' ------------------------------
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
		' Add any initialization after the InitializeComponent() call.
        Inizializza(Me)
		ZenvozoForm.MesiGrd(grdQs,1)
	End Sub
	' -----------------------------------------------------------------
	Private Sub BtnAggSerb_Click(sender As Object, e As EventArgs) _
			Handles btnAggSerb.Click
		Dim serb As New ClsSerbatoio(3) 'conv. =2
		' The tank form edits Ss, Ds and LambdaS, so Kboll is computed from them (mode 1).
		serb.BcalcKboll = 1
		For i As Integer = 1 To 12
			' The new tank starts with the same monthly active days as the plant's storage.
			serb.giorniAtt(i) = raffr.accumulo.GiorniAtt(i)
		Next
		Prog.edif.impRaffr(indImp - 1).accumulo.serbatoi.Add(serb)
		With FrmSerbRaffr
			.indImp = indImp
			' Count after Add is the 1-based index of the new tank; for example, two existing
			' tanks give indSerb 3.
			.indSerb = Prog.edif.impRaffr(indImp - 1).accumulo.serbatoi.Count
			Me.Hide()
			.Show()
		End With
	End Sub
	' -----------------------------------------------------------------
	Private Sub AggAccum()
		With raffr.accumulo
			.CalcQin()	'somma Qls di tutti i serbatoi
			GrdSerb.Rows.Clear()
			Dim ng As Integer
			For Each serb As ClsSerbatoio In .serbatoi
				ng += 1
				GrdSerb.Rows.Add()
				' The header holds the 1-based tank number that GrdSerb_CellClick reads back to
				' find the tank.
				GrdSerb.Rows(ng - 1).HeaderCell.Value = ng.ToString
				GrdSerb.Rows(ng - 1).Cells(0).Value = serb.descr
				GrdSerb.Rows(ng - 1).Cells(1).Value = serb.QlTot.ToString("0.0")
			Next
			For i As Integer = 1 To 12
				grdQs.Rows(i - 1).Cells(0).Value = .Qout(i).ToString("0.0")
				grdQs.Rows(i - 1).Cells(1).Value = .Ql(i).ToString("0.0")
				grdQs.Rows(i - 1).Cells(2).Value = raffr.distrGener.Ql(i).ToString("0.0")
				grdQs.Rows(i - 1).Cells(3).Value = raffr.distrGener.Qin(i).ToString("0.0")
			Next
			' Row 12 comes after the twelve monthly rows and holds the yearly totals.
			grdQs.Rows(12).Cells(0).Value = .QoutTot.ToString("0.0")
			grdQs.Rows(12).Cells(1).Value = .QlTot.ToString("0.0")
			grdQs.Rows(12).Cells(2).Value = raffr.distrGener.QlTot.ToString("0.0")
			grdQs.Rows(12).Cells(3).Value = raffr.distrGener.QinTot.ToString("0.0")
		End With
		GrdSerb.ClearSelection()
		grdQs.ClearSelection()
	End Sub ' AggAccum
	' -----------------------------------------------------------
	Private Sub GrdSerb_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles GrdSerb.CellClick
		' Header clicks and columns 0 and 1 (description and load) do nothing.
		If e.RowIndex < 0 OrElse e.ColumnIndex <2 Then Exit Sub
		' The header value is converted implicitly to Integer; for example, header "3" selects
		' serbatoi(2) below.
		Dim iSerb As Integer = GrdSerb.Rows(e.RowIndex).HeaderCell.Value
		Dim serb As ClsSerbatoio
		Select Case e.ColumnIndex
			Case 2
				With FrmSerbRaffr
					.indImp = indImp
					.indSerb = iSerb
					Me.Hide()
					.Show()
				End With
			Case 3
				' The copy is appended at the end, so it gets the next number when the grid is
				' rebuilt.
				serb = raffr.accumulo.serbatoi(iSerb - 1).Clone
				raffr.accumulo.serbatoi.Add(serb)
			Case 4
				serb = raffr.accumulo.serbatoi(iSerb - 1)
				If MessageBox.Show("Eliminare l'accumulatore " &
				   serb.descr & "?", "Elimina",
				   MessageBoxButtons.YesNo,
				   MessageBoxIcon.Question) = DialogResult.Yes Then
					raffr.accumulo.serbatoi.Remove(serb)
				End If
		End Select
		' Column 2 only switches form, so only clone and delete, which can change the list,
		' rebuild the grid and the main form's tree nodes.
		If e.ColumnIndex > 2 Then
			AggAccum()
			FrmMainLeto.InitNodiRaffrAcc(indImp)
		End If
	End Sub
	' --------------------------------------------------------------
	Private Sub FrmImpRaffrAcc_Activated(sender As Object, e As EventArgs) Handles Me.Activated
		Carica()
	End Sub
	' --------------------------------------------------------------
	Private Sub Carica()
		' Each zone's load is recomputed before the plant calculation CalcQimpC.
		For i As Integer = 0 To Prog.edif.zoneH.Count - 1
			Prog.edif.CalcQzona(i)
		Next
		raffr = Prog.edif.impRaffr(indImp - 1)
		Prog.edif.CalcQimpC(indImp)
		' A zero demand only shows a warning; the grids are still filled.
		If raffr.QoutTot = 0 Then
			MessageBox.Show("Impianto con fabbisogno nullo.")
		End If
		AggAccum()
	End Sub
	' --------------------------------------------------------------
	Private Sub GrdSerb_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles GrdSerb.CellContentClick

	End Sub
End Class
