Imports System.Data.SQLite
Imports torvemex.ZenvozoIO
Imports System.Data.OleDb
Imports MigraDoc.DocumentObjectModel
Imports torvemex

''' <summary>
''' A wall kept as an ordered list of layers in materiali, with totals in protected fields. It has
''' paired OleDb and SQLite load and save routines. Grafico draws the layers and fills stratiBounds,
''' and the hit-test and redraw methods read those rectangles, so Grafico must run again after
''' materiali changes.
''' </summary>
Public Class ClsPareteBase
Inherits ClsInvolucro

    ''' <summary>
    ''' Area, thickness and surface mass are the wall's stored totals. Loading keeps positive stored
    ''' thickness and mass over the layer sums, so these fields can differ from CalcMassaSup's
    ''' result.
    ''' </summary>
    Protected mArea As Double
    Protected mSpess As Double
    Protected mMassaSup As Double
    ''' <summary>
    ''' Drawing direction used by Grafico: above 0 draws the layers side by side from left, 0 and -2
    ''' stack them from the top, and -1 stacks them from the bottom. The default 1 is also what Apri
    ''' uses when the column is absent.
    ''' </summary>
    Protected mOrient As Integer = 1
    Public Property materiali As New List(Of ClsMateriale)
    ''' <summary>
    ''' One rectangle per layer in materiali order, in bitmap pixels. It is cleared and rebuilt only
    ''' by Grafico.
    ''' </summary>
    Public stratiBounds As New List(Of RectangleF)
    Private mOrientGraf As Integer = 1

    ''' <summary>
    ''' After the base copy, every layer is cloned into the copy's list. The stored totals are then
    ''' copied over the recomputed ones, so the copy keeps the source's totals even where they
    ''' differ from its layer sums.
    ''' </summary>
    Protected Overrides Function CreaCopia() As ClsInvolucro
        ' The base result is converted to ClsPareteBase. If the runtime object is not one, the
        ' conversion throws.
        Dim CC As ClsPareteBase = MyBase.CreaCopia()
        CC.mOrient = mOrient
        CC.materiali.Clear()
        For Each m As ClsMateriale In materiali
            CC.materiali.Add(m.Clone)
        Next
        If materiali.Any Then CC.CalcMassaSup()
        CC.mSpess = mSpess
        CC.mMassaSup = mMassaSup
        CC.mArea = mArea
        Return CC
    End Function

    Public Function Clone() As ClsPareteBase
        Return Me.CreaCopia()
    End Function

    ''' <summary>
    ''' Empty in this class, so calling it on a plain ClsPareteBase has no effect.
    ''' </summary>
    Public Overridable Sub CaricaStrati(ByVal grdstrati As DataGridView)
    End Sub

    Public Overridable Sub ScriviRigaStrato(ByVal grdstrati As DataGridView, ByVal Index As Integer)
    End Sub

    Public Overridable Sub Calcola()
    End Sub

    ''' <summary>
    ''' Recomputes both totals from scratch as plain sums over the layers. Layers of 0.2 and 0.1
    ''' with 180 and 90 give Spess 0.3 and MassaSup 270; an empty list gives 0 for both.
    ''' </summary>
    Public Overridable Sub CalcMassaSup()
        mSpess = 0
        mMassaSup = 0
        For Each m As ClsMateriale In materiali
            mSpess += m.Spess
            mMassaSup += m.MassaSup
        Next
    End Sub

    Public Overridable Property Area() As Double
        Get
            Return mArea
        End Get
        Set(ByVal Value As Double)
            mArea = Value
        End Set
    End Property

    Public Overridable Property Spess() As Double
        Get
            Return mSpess
        End Get
        Set(ByVal Value As Double)
            mSpess = Value
        End Set
    End Property

    Public Overridable Property MassaSup() As Double
        Get
            Return mMassaSup
        End Get
        Set(ByVal Value As Double)
            mMassaSup = Value
        End Set
    End Property

    Public Overridable Property Orient() As Integer
        Get
            Return mOrient
        End Get
        Set(ByVal Value As Integer)
            mOrient = Value
        End Set
    End Property

    Public Overridable Sub ScriviDettaglio(ByVal sec As Section)

    End Sub

    ''' <summary>
    ''' Builds the WHERE clause only from the positive keys, joined by AND when both are positive.
    ''' ID=3 with IDpar=7 gives "WHERE ID=3 AND IDpar=7"; IDpar=7 alone gives "WHERE IDpar=7". Only
    ''' the first matching row is read.
    ''' </summary>
    Public Overrides Sub Apri(ByVal cnn As OleDbConnection, ByVal tabella As String, ByVal tabellaMat As String, ByVal ID As Integer, ByVal IDpar As Integer, Optional ByVal ct As String = "")
        Dim cmd As New OleDbCommand
        Dim DR As OleDbDataReader
        Dim cSel As String = String.Format("SELECT * FROM {0} WHERE", tabella)
        If ID > 0 Then
            cSel &= String.Format(" ID={0}", ID)
            If ID * IDpar > 0 Then cSel &= " AND"
        End If
        If IDpar > 0 Then cSel &= String.Format(" IDpar={0}", IDpar)
        ' The OleDb provider binds parameters by position, not name, so the single "?" takes the
        ' value added here whatever it is called.
        If Not String.IsNullOrEmpty(ct) Then
            cSel &= " AND cat=?"
            cmd.Parameters.AddWithValue("@cat", ct)
        End If
        cmd.Connection = cnn
        cmd.CommandText = cSel
        DR = cmd.ExecuteReader
        If DR.HasRows Then
            DR.Read()
            Apri(DR)
            DR.Close()
            ' The totals read from the row are saved here because CalcMassaSup overwrites them
            ' once the layers are loaded.
            Dim spessPrec As Double = mSpess
            Dim massaSupPrec As Double = mMassaSup
            ' Layers are read only for a layer table whose name ends in "Mat". Any other name
            ' leaves materiali untouched.
            If tabellaMat.EndsWith("Mat") Then
                ApriParMat(cnn, tabellaMat, ID, IDpar)
                CalcMassaSup()
            End If
            ' A positive stored value wins over the recomputed sum; zero, for example from a
            ' missing column, keeps the sum. A stored thickness of 0.35 with layers summing to
            ' 0.30 leaves 0.35.
            If spessPrec > 0 Then
                mSpess = spessPrec
            End If
            If massaSupPrec > 0 Then
                mMassaSup = massaSupPrec
            End If
        Else
            DR.Close()
        End If
    End Sub

    Public Overrides Sub Apri(cnn As SQLiteConnection, tabella As String, tabellaMat As String, ID As Integer, IDpar As Integer, Optional ct As String = "")
        Dim cmd As New SQLiteCommand
        Dim DR As SQLiteDataReader
        Dim cSel As String = String.Format("SELECT * FROM {0} WHERE", tabella)
        If ID > 0 Then
            cSel &= String.Format(" ID={0}", ID)
            If ID * IDpar > 0 Then cSel &= " AND"
        End If
        If IDpar > 0 Then cSel &= String.Format(" IDpar={0}", IDpar)
        If Not String.IsNullOrEmpty(ct) Then
            cSel &= " AND cat=@cat"
            cmd.Parameters.AddWithValue("@cat", ct)
        End If
        cmd.Connection = cnn
        cmd.CommandText = cSel
        Try
            DR = cmd.ExecuteReader
        Catch
            ' The retry targets tables whose key column is IDfin. "IDpar=" does not contain "ID=",
            ' so only the ID condition is renamed.
            cmd.CommandText = cSel.Replace("ID=", "IDfin=")
            DR = cmd.ExecuteReader
        End Try
        If DR.HasRows Then
            DR.Read()
            Apri(DR)
            DR.Close()
            Dim spessPrec As Double = mSpess
            Dim massaSupPrec As Double = mMassaSup
            If tabellaMat.EndsWith("Mat") Then
                ApriParMat(cnn, tabellaMat, ID, IDpar)
                CalcMassaSup()
            End If
            If spessPrec > 0 Then
                mSpess = spessPrec
            End If
            If massaSupPrec > 0 Then
                mMassaSup = massaSupPrec
            End If
        Else
            DR.Close()
        End If
    End Sub

    ''' <summary>
    ''' Column names are collected first so that optional columns are read only when present. descr
    ''' must exist. A missing area, spess or massaSup leaves the current field value, while a
    ''' missing orient resets it to 1.
    ''' </summary>
    Public Overrides Sub Apri(ByVal DR As IDataReader)
        Dim clsnam As HashSet(Of String) = Enumerable.Range(0, DR.FieldCount).Select(Function(i) DR.GetName(i)).ToHashSet
        descr = DR.Item("descr").ToString
        If clsnam.Contains("area") Then mArea = DR.Item("area")
        If clsnam.Contains("spess") Then mSpess = DR.Item("spess")
        If clsnam.Contains("massaSup") Then mMassaSup = DR.Item("massaSup")
        mOrient = If(clsnam.Contains("orient"), DR.Item("orient"), 1)
    End Sub


    ''' <summary>
    ''' Loads the layers for one wall, sorted by nr so they come back in the order Salva numbered
    ''' them. It is called from Apri before CalcMassaSup.
    ''' </summary>
    Public Overridable Sub ApriParMat(ByVal cnn As OleDbConnection, ByVal tabella As String, ByVal ID As Integer, ByVal IDpar As Integer)
        Dim cmd As New OleDbCommand
        Dim DR As OleDbDataReader

        Dim cSel As String = String.Format("SELECT * FROM {0} WHERE", tabella)
        If ID > 0 Then
            cSel &= String.Format(" ID={0}", ID)
            If ID * IDpar > 0 Then cSel &= " AND "
        End If
        If IDpar > 0 Then cSel &= String.Format(" IDpar={0}", IDpar)
        cSel &= " ORDER BY nr"
        cmd.Connection = cnn
        cmd.CommandText = cSel
        ' Fallbacks in turn: the same query with the shorter table names pannMat and parMat, then
        ' the IDfin key with pannMat. If all three fail, the exception leaves this method before
        ' materiali is cleared.
        Try
            DR = cmd.ExecuteReader
        Catch
            Try
                cmd.CommandText = cSel.Replace("pannelliMat", "pannMat").Replace("paretiMat", "parMat")
                DR = cmd.ExecuteReader
            Catch
                cmd.CommandText = cSel.Replace("ID=", "IDfin=").Replace("pannelliMat", "pannMat")
                DR = cmd.ExecuteReader
            End Try
        End Try
        ' The list is emptied only once a reader exists, so the loaded layers replace the old ones
        ' rather than being appended.
        materiali.Clear()
        While DR.Read()
            Dim matr As New ClsMateriale
            matr.Apri(DR)
            ' Extra per-layer data is fetched on the same connection, keyed by ID, IDpar and this
            ' row's nr. It is fetched only when the flag read with the layer is positive.
            If matr.CarDina.Bdina > 0 Then matr.CarDina.Apri(cnn, ID, IDpar, DR("nr"))
            If matr.DatiSost.TipoUnitDich > 0 Then matr.DatiSost.Apri(cnn, ID, IDpar, DR("nr"))
            materiali.Add(matr)
        End While
        DR.Close()
    End Sub

    ''' <summary>
    ''' SQLite twin of the OleDb loader with a single fallback, which switches to the IDfin key and
    ''' the pannMat name at once.
    ''' </summary>
    Protected Overridable Sub ApriParMat(cnn As SQLiteConnection, ByVal tabella As String, ByVal ID As Integer, ByVal IDpar As Integer)
        Dim cmd As New SQLiteCommand
        Dim DR As SQLiteDataReader
        Dim cSel As String = String.Format("SELECT * FROM {0} WHERE", tabella)
        If ID > 0 Then
            cSel &= String.Format(" ID={0}", ID)
            If ID * IDpar > 0 Then cSel &= " AND "
        End If
        If IDpar > 0 Then cSel &= String.Format(" IDpar={0}", IDpar)
        cSel &= " ORDER BY nr"
        cmd.Connection = cnn
        cmd.CommandText = cSel
        cmd.Connection = cnn
        cmd.CommandText = cSel
        Try
            DR = cmd.ExecuteReader
        Catch
            cmd.CommandText = cSel.Replace("ID=", "IDfin=").Replace("pannelliMat", "pannMat")
            DR = cmd.ExecuteReader
        End Try
        materiali.Clear()
        While DR.Read()
            Dim matr As New ClsMateriale
            matr.Apri(DR)
            If matr.CarDina.Bdina > 0 Then matr.CarDina.Apri(cnn, ID, IDpar, DR("nr"))
            If matr.DatiSost.TipoUnitDich > 0 Then matr.DatiSost.Apri(cnn, ID, IDpar, DR("nr"))
            materiali.Add(matr)
        End While
        DR.Close()
    End Sub

    ''' <summary>
    ''' The insert takes every column as a parameter. OleDb binds by position, so the AddWithValue
    ''' order must match the VALUES list. The values come from the Overridable properties, not the
    ''' fields.
    ''' </summary>
    Public Overrides Sub Salva(cnn As OleDbConnection, tabella As String, tabellaMat As String, ID As Integer, IDpar As Integer)
        Dim cInsParete As OleDbCommand = New OleDbCommand("", cnn)
        cInsParete.CommandText = String.Format("INSERT INTO {0} (ID, IDpar, descr, massaSup, spess, area, orient) ", tabella) &
                    "VALUES (@ID, @IDpar, @descr, @massaSup, @spess, @area, @orient)"
        With cInsParete.Parameters
            .AddWithValue("@ID", ID)
            .AddWithValue("@IDpar", IDpar)
            .AddWithValue("@descr", descr)
            .AddWithValue("@massaSup", MassaSup)
            .AddWithValue("@spess", Spess)
            .AddWithValue("@area", Area)
            .AddWithValue("@orient", Orient)
        End With
        cInsParete.ExecuteNonQuery()
        If tabellaMat.EndsWith("Mat") Then
            ' Layers are numbered from 1 in list order; ApriParMat sorts on that number to restore
            ' the order.
            For mt = 0 To materiali.Count - 1
                materiali(mt).Salva(cnn, tabellaMat, ID, IDpar, mt + 1)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Inserts a minimal row of ID, IDpar and descr. Each other column is then written by its own
    ''' UPDATE, which adds the column when it fails, so tables from before a column existed get
    ''' upgraded in place.
    ''' </summary>
    Public Overrides Sub Salva(cnn As SQLiteConnection, tabella As String, tabellaMat As String, ID As Integer, IDpar As Integer)
        Dim cmd As SQLiteCommand
        Dim cm0 As New SQLiteCommand(cnn)
        cm0.CommandText = String.Format("INSERT INTO {0} (ID, IDpar, descr) VALUES ({1}, {2}, @descr)", tabella, ID, IDpar)
        cm0.Parameters.AddWithValue("@descr", descr)
        cmd = cm0
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            ' A missing table is created. Any other insert failure is treated as missing key
            ' columns: IDpar is added, and IDfin is renamed to ID or ID is added. Failures of
            ' these steps are ignored and the insert is retried once; a second failure propagates.
            If ex.Message Like "*no such table*" Then
                CreaTabella(cnn, tabella)
            Else
                Dim cac As New SQLiteCommand("", cnn)
                Try
                    cac.CommandText = String.Format("ALTER TABLE {0} ADD IDpar INTEGER DEFAULT 0", tabella)
                    cac.ExecuteNonQuery()
                Catch
                End Try
                Try
                    cac.CommandText = String.Format("ALTER TABLE {0} RENAME IDfin TO ID", tabella)
                    cac.ExecuteNonQuery()
                Catch
                    Try
                        cac.CommandText = String.Format("ALTER TABLE {0} ADD ID INTEGER DEFAULT 0", tabella)
                        cac.ExecuteNonQuery()
                    Catch
                    End Try
                End Try
            End If
            cmd.ExecuteNonQuery()
        End Try
        'Inserimenti non obbligatori
        Try
            ' Each UPDATE matches on both ID and IDpar, so it reaches the row just inserted and
            ' any older row with the same keys.
            cmd.CommandText = String.Format("UPDATE {0} SET massaSup={1} WHERE ID={2} AND IDpar={3}", tabella, VirgPunto(mMassaSup.ToString), ID, IDpar)
            cmd.ExecuteNonQuery()
        Catch
            ' The column is added, every existing row is set to 0, and then this row gets its
            ' value.
            cmd.CommandText = String.Format("ALTER TABLE {0} ADD massaSup DOUBLE DEFAULT 0", tabella)
            cmd.ExecuteNonQuery()
            cmd.CommandText = String.Format("UPDATE {0} SET massaSup=0", tabella)
            cmd.ExecuteNonQuery()
            cmd.CommandText = String.Format("UPDATE {0} SET massaSup={1} WHERE ID={2} AND IDpar={3}", tabella, VirgPunto(mMassaSup.ToString), ID, IDpar)
            cmd.ExecuteNonQuery()
        End Try
        Try
            cmd.CommandText = String.Format("UPDATE {0} SET spess={1} WHERE ID={2} AND IDpar={3}", tabella, VirgPunto(mSpess.ToString), ID, IDpar)
            cmd.ExecuteNonQuery()
        Catch
            cmd.CommandText = String.Format("ALTER TABLE {0} ADD spess DOUBLE DEFAULT 0", tabella)
            cmd.ExecuteNonQuery()
            cmd.CommandText = String.Format("UPDATE {0} SET spess=0", tabella)
            cmd.ExecuteNonQuery()
            cmd.CommandText = String.Format("UPDATE {0} SET spess={1} WHERE ID={2} AND IDpar={3}", tabella, VirgPunto(mSpess.ToString), ID, IDpar)
            cmd.ExecuteNonQuery()
        End Try
        Try
            cmd.CommandText = String.Format("UPDATE {0} SET area={1} WHERE ID={2} AND IDpar={3}", tabella, VirgPunto(mArea.ToString), ID, IDpar)
            cmd.ExecuteNonQuery()
        Catch
            Try
                ' An areaTot column is renamed first so its values survive. Only when that fails
                ' is a new area column added.
                cmd.CommandText = String.Format("ALTER TABLE {0} RENAME areaTot TO area", tabella)
                cmd.ExecuteNonQuery()
            Catch
                cmd.CommandText = String.Format("ALTER TABLE {0} ADD area DOUBLE DEFAULT 0", tabella)
                cmd.ExecuteNonQuery()
            End Try
            cmd.CommandText = String.Format("UPDATE {0} SET area={1} WHERE ID={2} AND IDpar={3}", tabella, VirgPunto(mArea.ToString), ID, IDpar)
            cmd.ExecuteNonQuery()
        End Try
        Try
            cmd.CommandText = String.Format("UPDATE {0} SET orient={1} WHERE ID={2} AND IDpar={3}", tabella, mOrient, ID, IDpar)
            cmd.ExecuteNonQuery()
        Catch
            ' Existing rows get 1, the same default Apri assumes when orient is missing.
            cmd.CommandText = String.Format("ALTER TABLE {0} ADD orient INTEGER DEFAULT 1", tabella)
            cmd.ExecuteNonQuery()
            cmd.CommandText = String.Format("UPDATE {0} SET orient=1", tabella)
            cmd.ExecuteNonQuery()
            cmd.CommandText = String.Format("UPDATE {0} SET orient={1} WHERE ID={2} AND IDpar={3}", tabella, mOrient, ID, IDpar)
            cmd.ExecuteNonQuery()
        End Try
        If tabellaMat.EndsWith("Mat") Then
            For mt = 0 To materiali.Count - 1
                materiali(mt).Salva(cnn, tabellaMat, ID, IDpar, mt + 1)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Saves into the pareti archive under a unique descr. An existing wall with that descr keeps
    ''' its IDpar, is deleted together with its layers, and is written again. A new wall takes
    ''' MAX(IDpar)+1.
    ''' </summary>
    Public Overrides Sub Salva(ByVal cnn As SQLiteConnection, ByRef bSalva As ZenvozoIO.Salva)
        Dim cmd As New SQLiteCommand("SELECT * FROM pareti WHERE descr=@descr", cnn)
        cmd.Parameters.AddWithValue("@descr", Descr)
        Dim dr As SQLiteDataReader
        Dim idpar As Integer = 1
        Try
            dr = cmd.ExecuteReader
            If dr.HasRows Then
                ' With Sì or No the dialog asks and its answer replaces bSalva, and a negative
                ' answer cancels. With 0 a message box asks. Any other value overwrites without
                ' asking.
                If bSalva = ZenvozoIO.Salva.Sì Or bSalva = ZenvozoIO.Salva.No Then
                    Dim fr As New FrmSalvaProgToArch
                    fr.lblSalva.Text = String.Format("Elemento '{0}' già presente, sovrascrivere?", Descr)
                    fr.ShowDialog()
                    bSalva = fr.DR
                    fr.Dispose()
                    fr = Nothing
                    If bSalva < 0 Then
                        dr.Close()
                        Exit Sub
                    End If
                ElseIf bSalva = 0 Then
                    Dim risp As MsgBoxResult = MessageBox.Show(String.Format("Elemento '{0}' già presente, sovrascrivere?", Descr), "Salva", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                    If risp = vbNo Then
                        dr.Close()
                        Exit Sub
                    Else
                        bSalva = ZenvozoIO.Salva.Sì
                    End If
                End If
                dr.Read()
                idpar = dr.Item("IDpar")
                dr.Close()
                'modifica parete in archivio: cancello la voce esistente
                Elimina(cnn, idpar)
            Else
                dr.Close()
                cmd.CommandText = "SELECT MAX(IDpar) FROM pareti"
                Try
                    ' On an empty table MAX returns NULL, so the addition throws and idpar stays
                    ' 1.
                    idpar = cmd.ExecuteScalar + 1
                Catch
                End Try
                ' bSalva is ByRef, so the caller gets Sì back.
                If bSalva <= 0 Then bSalva = ZenvozoIO.Salva.Sì
            End If
        Catch ex As Exception
            ' A missing table is created, and the save still goes ahead with idpar 1.
            If ex.Message Like "*no such table*" Then CreaTabella(cnn, "pareti")
            If bSalva <= 0 Then bSalva = ZenvozoIO.Salva.Sì
        End Try
        ' Saved with ID 0, so later loads and deletes find the wall by IDpar alone.
        Salva(cnn, "pareti", "paretiMat", 0, idpar)
    End Sub

    ''' <summary>
    ''' The argument is matched against IDpar in both tables, so the wall row and all of its layers
    ''' are removed.
    ''' </summary>
    Public Overrides Sub Elimina(ByVal cnn As SQLiteConnection, ByVal ID As Integer)
        Dim cmd1 As New SQLiteCommand(String.Format("DELETE FROM pareti WHERE IDpar={0}", ID), cnn)
        cmd1.ExecuteNonQuery()
        cmd1.CommandText = String.Format("DELETE FROM paretiMat WHERE IDpar={0}", ID)
        cmd1.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' Creates the wall table and a layer table named with "Mat" appended, for example pareti and
    ''' paretiMat, the pair Salva uses. It throws if either table already exists.
    ''' </summary>
    Public Overrides Sub CreaTabella(ByVal cnn As System.Data.SQLite.SQLiteConnection, Optional ByVal tabella As String = "")
        Dim cInsert As String = String.Format("CREATE TABLE {0} (
        ID INTEGER DEFAULT 0,
        IDpar INTEGER DEFAULT 0,
        descr TEXT,
        orient INT DEFAULT 0,
        spess DOUBLE DEFAULT 0,
        massaSup DOUBLE DEFAULT 0,
        area DOUBLE DEFAULT 0)", tabella)
        Dim cacSt As SQLiteCommand = New SQLiteCommand(cInsert, cnn)
        cacSt.ExecuteNonQuery()
        cacSt.CommandText = String.Format("CREATE TABLE {0}Mat (
        ID INTEGER DEFAULT 0,
        IDpar INTEGER DEFAULT 0,
        nr INTEGER DEFAULT 0,
        cat VARCHAR(3),
        descr TEXT,
        spess DOUBLE DEFAULT 0,
        lambda DOUBLE DEFAULT 0,
        rho DOUBLE DEFAULT 0,
        c DOUBLE DEFAULT 0,
        mu DOUBLE DEFAULT 0)", tabella)
        cacSt.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' Draws the layers at 200x200 or at the PictureBox size. A wider than tall area forces
    ''' side-by-side drawing without layer numbers. Each layer's share of the frame equals its Spess
    ''' over the total: with a 200 px frame, layers of 0.1 and 0.3 get 50 and 150 px.
    ''' </summary>
    Public Overridable Function Grafico(Optional pic As PictureBox = Nothing) As Image
        Dim L As Integer = 200
        Dim H As Integer = 200
        Dim orientGraf As Integer = mOrient
        Dim bCorrOrient As Boolean = True
        If pic IsNot Nothing Then
            L = pic.Width
            H = pic.Height
        End If
        If L > H Then
            orientGraf = 1
            bCorrOrient = False
        End If
        Dim bmp As New Drawing.Bitmap(L, H)
        Using g As Graphics = Graphics.FromImage(bmp)
            ' Bounds are cleared before the early return, so an empty wall gives no hit-test
            ' rectangles.
            stratiBounds.Clear()
            mOrientGraf = orientGraf
            g.Clear(Color.White)
            If Not materiali.Any Then
                If pic IsNot Nothing Then pic.Image = bmp
                Return bmp
            End If
            Dim SpostX As Single = 10
            Dim SpostY As Single = 10
            ' The frame leaves 10 px at top and left and 20 px at right and bottom for the
            ' numbers.
            Dim LarStrati As Single = L - 10 - 20 '20 se cotatura
            Dim AltStrati As Single = H - 10 - 20
            Dim ft As New Font("MS Sans Serif", 10)
            Dim i As Integer = 0
            ' Totals are recomputed so the proportions sum exactly to the frame. This also
            ' overwrites stored totals loaded by Apri.
            CalcMassaSup()
            ' Writes the 1-based layer number when the orientation was not forced, and does
            ' nothing otherwise.
            Dim azScritta As Action(Of Integer, Single, Single)
            If bCorrOrient Then
                azScritta = Sub(idx, x, y) g.DrawString((idx + 1).ToString, ft, Brushes.Black, x, y)
            Else
                azScritta = Sub(idx, x, y)
                            End Sub
            End If
            g.DrawRectangle(Pens.Black, 10, 10, LarStrati, AltStrati)
            For Each mat As ClsMateriale In materiali
                Dim lar, alt As Single
                If orientGraf > 0 Then
                    lar = mat.Spess * LarStrati / Me.Spess
                    alt = AltStrati
                Else
                    lar = LarStrati
                    alt = mat.Spess * AltStrati / Me.Spess
                End If
                Dim posX As Single = SpostX
                Dim posY As Single = SpostY
                Select Case orientGraf
                    Case 0, -2
                        DisegnaMateriale(g, posX, posY, lar, alt, mat)
                        ' The number sits in the right margin at the layer's mid-height.
                        azScritta(i, L - 20, posY + alt / 2 - ft.Size)
                        SpostY += alt
                    Case -1
                        ' Bottom-up stacking: with H=230 the first layer of height 50 gets posY
                        ' 230-10-10-50 = 160, ending on the frame bottom at 210.
                        posY = H - 10 - SpostY - alt
                        DisegnaMateriale(g, posX, posY, lar, alt, mat)
                        azScritta(i, L - 20, posY + alt / 2 - ft.Size / 2)
                        SpostY += alt
                    Case > 0
                        DisegnaMateriale(g, posX, posY, lar, alt, mat)
                        ' The number is centred under its layer in the bottom margin.
                        azScritta(i, posX + lar / 2 - ft.Size / 2, H - 10 - ft.Size)
                        SpostX += lar
                End Select
                stratiBounds.Add(New RectangleF(posX, posY, lar, alt))
                i += 1
            Next
            ft.Dispose()
            g.Flush()
        End Using
        If pic IsNot Nothing Then pic.Image = bmp
        Return bmp
    End Function

    ''' <summary>
    ''' Fills with the colour Colore gives for the layer's cat. It uses a black diagonal hatch over
    ''' that colour when bUte is 1 and a solid fill otherwise, then adds a black outline.
    ''' </summary>
    Public Sub DisegnaMateriale(ByVal g As Graphics, ByVal x As Single, ByVal y As Single, ByVal larg As Single, ByVal alt As Single, mtr As ClsMateriale)
        Dim c As Color = Colore(mtr.cat)
        Using br As Brush = If(mtr.bUte = 1, New Drawing2D.HatchBrush(Drawing2D.HatchStyle.BackwardDiagonal, Color.Black, c), DirectCast(New SolidBrush(c), Brush))
            g.FillRectangle(br, x, y, larg, alt)
        End Using
        g.DrawRectangle(Pens.Black, x, y, larg, alt)
    End Sub

    ''' <summary>
    ''' Overlays a translucent light-blue fill, alpha 50, and a 2.5 px blue border, so the layer
    ''' below stays visible.
    ''' </summary>
    Public Overloads Sub EvidenziaStrato(ByVal g As Graphics, ByVal rect As RectangleF)
        Using br As Brush = New SolidBrush(Color.FromArgb(50, Color.LightSkyBlue))
            Using p As Pen = New Pen(Color.Blue, 2.5)
                g.FillRectangle(br, rect)
                g.DrawRectangle(p, rect.X, rect.Y, rect.Width, rect.Height)
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' RectangleF.Contains excludes the right and bottom edges, so a point on a shared border
    ''' belongs to the later layer.
    ''' </summary>
    Function PointToIndex(pt As Point) As Integer ' La Function torna l'indice del bound che contiene il punto passato, -1 se nessuno
        For IndexScan = 0 To stratiBounds.Count - 1
            If stratiBounds(IndexScan).Contains(pt) Then
                Return IndexScan
            End If
        Next
        Return -1
    End Function
    ''' <summary>
    ''' Redraws from the stored bounds without recomputing them. Layer indSkip is left as a white
    ''' gap whose outer-frame edges are painted white, which makes it look lifted out during a drag.
    ''' An index outside the list draws every layer.
    ''' </summary>
    Public Sub GraficoDiretto(g As Graphics, L As Integer, H As Integer, indSkip As Integer)
        g.FillRectangle(Brushes.White, 0, 0, L, H)
        g.DrawRectangle(Pens.Black, 10, 10, L - 10 - 20, H - 10 - 20)
        For i As Integer = 0 To materiali.Count - 1
            If i < stratiBounds.Count Then
                Dim bds As RectangleF = stratiBounds(i)
                If i = indSkip Then
                    Using pn As Pen = New Pen(Color.White)
                        Dim lar As Single = L - 20
                        Dim alt As Single = H - 20
                        ' Side-by-side layers lose vertical edges only where they touch the frame,
                        ' since inner edges are also drawn by neighbours. Stacked layers lose
                        ' both.
                        If Orient <= 0 OrElse bds.X <= 11 Then g.DrawLine(pn, bds.X, bds.Y, bds.X, bds.Bottom)
                        If Orient <= 0 OrElse bds.Right >= lar - 1 Then g.DrawLine(pn, bds.Right, bds.Y, bds.Right, bds.Bottom)
                        If Orient > 0 OrElse bds.Y <= 11 Then g.DrawLine(pn, bds.X, bds.Y, bds.Right, bds.Y)
                        If Orient > 0 OrElse bds.Bottom >= alt - 1 Then g.DrawLine(pn, bds.X, bds.Bottom, bds.Right, bds.Bottom)
                    End Using
                Else
                    DisegnaMateriale(g, bds.X, bds.Y, bds.Width, bds.Height, materiali(i))
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Returns the insertion index, from 0 to Count, for a layer dropped at pt. A point inside a
    ''' layer's span before its midpoint gives that layer's index, and otherwise the next one. With
    ''' layers spanning x 10-60 and 60-210, x=100 gives 1. An empty list gives 0.
    ''' </summary>
    Public Function DropIndex(pt As Point) As Integer
        If Not stratiBounds.Any Then
            Return 0
        Else
            For i As Integer = 0 To stratiBounds.Count - 1
                Dim r As RectangleF = stratiBounds(i)
                If mOrientGraf > 0 Then
                    If pt.X >= r.Left AndAlso pt.X <= r.Right Then
                        Return If((pt.X < r.Left + r.Width / 2), i, i + 1) ' <= L sinistra, > L destra
                    End If
                Else
                    If pt.Y >= r.Top AndAlso pt.Y <= r.Bottom Then
                        Return If((pt.Y < r.Top + r.Height / 2) Xor (mOrientGraf = -1), i, i + 1) ' <= t sopra, > t sotto
                    End If
                End If
            Next
            ' Points outside every span go before the first layer or after the last.
            If mOrientGraf > 0 Then
                Return If(pt.X < stratiBounds.First.Left, 0, stratiBounds.Count)
            Else
                Return If((pt.Y < stratiBounds.First.Top) Xor (mOrientGraf = -1), 0, stratiBounds.Count)
            End If
        End If
    End Function
End Class
