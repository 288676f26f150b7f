' Holds one element of a diagram: description, transparency flag, thermal transmittance,
' thickness, adjacent-environment flag, colour and four thermal-bridge joints. It is built from a
' wall, from a window, empty, or filled from a data-reader row with Apri. Salva writes it to table
' grafElem, which CreaTabella creates, and then asks each joint to save itself.
Imports System.Data.OleDb
Imports torvemex.base

Public Class ClsElemGraf 'utilizzata per i diagrammi del sistema di laterizio armato
	Public Descr As String = "" 'descrizione
	Public bTrasp As Byte = 0 'trasparenza
	Public U As Double 'trasmittanza termica
	Public Spess As Double 'spessore
	Public BambConf As Integer 'l'ambiente adiacente e` convenzionale (serra) [1/0]
	Public Colore As Color = Color.Transparent 'colore per il diagramma
	Public ponteV As New ClsGiunto 'ponte termico verticale
	Public ponteH As New ClsGiunto 'ponte termico orizzzontale
	Public ponteV1 As New ClsGiunto 'ponte termico verticale
	Public ponteH1 As New ClsGiunto 'ponte termico orizzzontale
	Public Sub New(ByVal par As ClsPareteLeto)
		Descr = par.Descr
		U = par.U
		Spess = par.Spess
		Colore = par.Colore
	End Sub
	''' <summary>
	''' A window element is marked transparent and takes the glass colour, and Spess stays 0.
	''' </summary>
	Public Sub New(ByVal fin As ClsFinestra)
		bTrasp = 1
		Descr = fin.Descr
		U = fin.U
		Colore = ZenvozoGraf.Colore("INA") 'colore medio vetro
	End Sub
	Public Sub New()
	End Sub
	''' <summary>
	''' When bPon is False, the copy keeps the fresh ClsGiunto objects from its field initialisers,
	''' so no joint is shared with the source.
	''' </summary>
	Public Function Clone(bPon As Boolean) As ClsElemGraf
		Dim elTmp As New ClsElemGraf
		elTmp.Descr = Descr
		elTmp.bTrasp = bTrasp
		elTmp.U = U
		elTmp.Spess = Spess
		elTmp.BambConf = BambConf
		elTmp.Colore = Colore
		If bPon = True Then
			elTmp.ponteH = ponteH.Clone
			elTmp.ponteV = ponteV.Clone
			elTmp.ponteH1 = ponteH1.Clone
			elTmp.ponteV1 = ponteV1.Clone
		End If
		Return elTmp
	End Function
	Public Sub Apri(dr As IDataReader)
		Descr = dr("descr").ToString
		bTrasp = CByte(dr("bTrasp"))
		U = CDbl(dr("U"))
		Spess = CDbl(dr("spess"))
		BambConf = CInt(dr("ambConf"))
		' Transparent rows always use the glass colour and ignore any stored R, G, B.
		If bTrasp = 1 Then
			Colore = ZenvozoGraf.Colore("INA") 'colore vetro
		Else
			' If R, G or B are absent or out of Byte range, the exception is swallowed and the
			' current colour is kept.
			Try
				Colore = Color.FromArgb(CByte(dr("R")), CByte(dr("G")), CByte(dr("B")))
			Catch ex As Exception
			End Try
		End If
	End Sub
	Public Sub Salva(ByRef cnn As OleDbConnection, IDzona As Integer, IDstrutt As Integer, indI As Integer, indJ As Integer)
		Dim sSQL As String = "INSERT INTO grafElem (IDzona, IDstrutt, i, j, Descr, bTrasp, U, Spess, AmbConf) VALUES (?,?,?,?,?,?,?,?,?)"
		Dim cmd As New OleDbCommand(sSQL, cnn)
		cmd.Parameters.AddWithValue("@IDzona", IDzona)
		cmd.Parameters.AddWithValue("@IDstrutt", IDstrutt)
		cmd.Parameters.AddWithValue("@i", indI)
		cmd.Parameters.AddWithValue("@j", indJ)
		cmd.Parameters.AddWithValue("@Descr", If(Descr, ""))
		cmd.Parameters.AddWithValue("@bTrasp", CInt(bTrasp))
		cmd.Parameters.AddWithValue("@U", U)
		cmd.Parameters.AddWithValue("@Spess", Spess)
		cmd.Parameters.AddWithValue("@AmbConf", BambConf)
		cmd.ExecuteNonQuery()
		' The parameters are cleared because the colour commands below build their values into the
		' text with no placeholders.
		cmd.Parameters.Clear()
		Try
			' The colour is set on every row matching zone, structure, i and j, so it reaches the
			' row just inserted.
			cmd.CommandText = "UPDATE grafElem SET R=" & Colore.R & ", G=" & Colore.G & ", B=" & Colore.B & " WHERE IDzona=" & IDzona & " AND IDstrutt=" & IDstrutt & " AND i=" & indI & " AND j=" & indJ
			cmd.ExecuteNonQuery()
		Catch
			' A failed UPDATE is taken to mean the colour columns are missing. They are added and
			' the update is retried, and a second failure propagates.
			cmd.CommandText = "ALTER TABLE grafElem ADD R BYTE DEFAULT 0, G BYTE DEFAULT 0, B BYTE DEFAULT 0"
			cmd.ExecuteNonQuery()
			cmd.CommandText = "UPDATE grafElem SET R=" & Colore.R & ", G=" & Colore.G & ", B=" & Colore.B & " WHERE IDzona=" & IDzona & " AND IDstrutt=" & IDstrutt & " AND i=" & indI & " AND j=" & indJ
			cmd.ExecuteNonQuery()
		End Try
		' Joints are saved only when indI*indJ is positive. For example, i=2 and j=3 give 6 and
		' save, while i=0 gives 0 and skips.
		If indI * indJ > 0 Then 'elemento non in polo
			ponteH.Salva(cnn, IDzona, IDstrutt, indI, indJ, 1)
			ponteV.Salva(cnn, IDzona, IDstrutt, indI, indJ, 2)
			ponteH1.Salva(cnn, IDzona, IDstrutt, indI, indJ, 3)
			ponteV1.Salva(cnn, IDzona, IDstrutt, indI, indJ, 4)
		End If
	End Sub
	''' <summary>
	''' Any error, such as the table already existing, is shown in a message box and not rethrown.
	''' Salva never writes the area column, so it stays 0.
	''' </summary>
	Public Sub CreaTabella(ByRef cnn As OleDbConnection)
		Dim sSQL As String = "CREATE TABLE grafElem (
        IDzona INTEGER DEFAULT 0,
        IDstrutt INTEGER DEFAULT 0,
        i INTEGER DEFAULT 0,
        j INTEGER DEFAULT 0,
        descr TEXT,
        bTrasp BYTE DEFAULT 0,
        U DOUBLE DEFAULT 0,
        area DOUBLE DEFAULT 0,
        spess DOUBLE DEFAULT 0,
        ambConf INTEGER DEFAULT 0,
        R BYTE DEFAULT 0,
        G BYTE DEFAULT 0,
        B BYTE DEFAULT 0)"
		Dim cmd As New OleDbCommand(sSQL, cnn)
		Try
			cmd.ExecuteNonQuery()
		Catch ex As Exception
			MessageBox.Show(ex.Message)
		End Try
	End Sub
End Class
