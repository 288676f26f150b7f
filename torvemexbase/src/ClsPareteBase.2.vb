' Models a multilayer wall: an ordered list of material layers with area, total thickness, surface
' mass and an orientation code. The class loads and saves the wall through OleDb or SQLite and
' draws its layer section. Loading reads the wall row through Apri(IDataReader), then fills
' materiali through ApriParMat sorted by nr. In that step, positive stored totals win over the
' sums from CalcMassaSup. Saving writes the wall row and then each layer numbered from 1, and the
' SQLite path adds missing tables or columns as it goes. Grafico lays out one rectangle per layer
' in stratiBounds and records its layout in mOrientGraf; PointToIndex, GraficoDiretto and
' DropIndex rely on both, so Grafico must run again after the layers or the picture size change.
Imports System.Data.OleDb, System.Drawing, System.Drawing.Drawing2D, MigraDoc.DocumentObjectModel
Imports Color = System.Drawing.Color, Font = System.Drawing.Font
Imports System.Windows.Forms
Imports System.Data.SQLite
Public Class ClsPareteBase
    Inherits ClsInvolucro
    'descrizione e composizione dei materiali
    Protected mArea As Double
    ''' <summary>
    ''' One rectangle per layer, in materiali order, rebuilt by each Grafico call; index j here is
    ''' the layer index that PointToIndex returns and GraficoDiretto's indSkip expects. It stays
    ''' empty until Grafico runs with at least one layer.
    ''' </summary>
    Public stratiBounds As New List(Of RectangleF)
    ' Orientation actually used by the last Grafico call to lay out stratiBounds.
    Friend mOrientGraf As Integer = 1
    ''' <summary>
    ''' mOrient selects the section layout in Grafico: any positive value stacks layers left to
    ''' right, 0 and -2 top to bottom, -1 bottom to top; it starts at 1 and Apri resets it to 1 when
    ''' the row has no orient column.
    ''' </summary>
    Protected mSpess, mMassaSup As Double, mOrient As Integer = 1
    ''' <summary>
    ''' Layer order matters: Salva numbers layers by list position starting at 1, and ApriParMat
    ''' reloads them sorted by that number, so position survives a save and reload.
    ''' </summary>
    Public Property materiali As New List(Of ClsMateriale)
    ''' <summary>
    ''' Builds the copy from the base clone, then deep-copies every layer so that editing the copy's
    ''' layers leaves this wall's layers untouched.
    ''' </summary>
    Protected Overrides Function CreaCopia() As ClsInvolucro
        Dim p As ClsPareteBase = CType(MyBase.CreaCopia, ClsPareteBase)
        p.mOrient = mOrient
        p.materiali.Clear()
        For Each it In materiali
            p.materiali.Add(it.Clone)
        Next
        ' CalcMassaSup sets the copy's totals from its layers, but the next two assignments
        ' overwrite them with this wall's stored values, so a copy keeps the stored thickness and
        ' mass even when they differ from the layer sums.
        If materiali.Any Then p.CalcMassaSup()
        p.mSpess = mSpess
        p.mMassaSup = mMassaSup
        p.mArea = mArea
        Return p
    End Function
    Public Shadows Function Clone() As ClsPareteBase
        Return CType(CreaCopia(), ClsPareteBase)
    End Function
    Public Overridable Sub CaricaStrati(ByRef grdstrati As DataGridView)
    End Sub
    Public Overridable Sub ScriviRigaStrato(ByRef grdstrati As DataGridView, ByVal Index As Integer)
    End Sub
    ''' <summary>
    ''' Reverses layer order in place, swapping the outside and inside faces. A clone is the read
    ''' source because slots are overwritten during the loop: with layers A, B, C, i=2 writes C into
    ''' slot 0, i=1 writes B into slot 1 and i=0 writes A into slot 2. Totals are unchanged since
    ''' they are sums.
    ''' </summary>
    Public Sub InvertiEstInt()
        Dim clnparete As ClsPareteBase = Clone()
        For i As Integer = materiali.Count - 1 To 0 Step -1
            materiali.Item(materiali.Count - 1 - i) = clnparete.materiali.Item(i).Clone
        Next
    End Sub
    Public Overridable Sub Calcola()
    End Sub
    ''' <summary>
    ''' Recomputes total thickness and surface mass as plain sums over the layers, replacing any
    ''' stored values; an empty list gives 0 for both. Grafico calls this before scaling layers, so
    ''' drawing also updates these totals.
    ''' </summary>
    Public Overridable Sub CalcMassaSup()
        mSpess = 0
        mMassaSup = 0
        For Each mat In materiali
            mSpess += mat.Spess
            mMassaSup += mat.MassaSup
        Next
    End Sub
    Public Overridable Property Area() As Double
        Get
            Area = mArea
        End Get
        Set(ByVal value As Double)
            mArea = value
        End Set
    End Property
    Public Overridable Property Spess() As Double
        Get
            Spess = mSpess
        End Get
        Set(ByVal value As Double)
            mSpess = value
        End Set
    End Property
    Public Overridable Property MassaSup() As Double
        Get
            MassaSup = mMassaSup
        End Get
        Set(ByVal value As Double)
            mMassaSup = value
        End Set
    End Property
    Public Overridable Property Orient() As Integer
        Get
            Orient = mOrient
        End Get
        Set(value As Integer)
            mOrient = value
        End Set
    End Property

    Public Overridable Sub ScriviPar(ByRef sec As Section)
    End Sub

    ''' <summary>
    ''' Loads the first row of tabella matching ID and/or IDpar (a key of 0 or less is left out of
    ''' the filter) and the optional category, then its layers. ID=3 and IDpar=5 give "SELECT * FROM
    ''' t WHERE ID=3 AND IDpar=5", and IDpar=0 gives "... WHERE ID=3". When no row matches, the
    ''' object is left as it was.
    ''' </summary>
    Public Overrides Sub Apri(ByVal cnn As OleDb.OleDbConnection, ByVal tabella As String, ByVal tabellaMat As String, ByVal ID As Integer, ByVal IDpar As Integer, Optional ct As String = "")
        Dim cmd As New OleDbCommand
        Dim DR As OleDbDataReader
        Dim sSelect As String = String.Format("SELECT * FROM {0} WHERE", tabella)
        If ID > 0 Then
            sSelect &= String.Format(" ID={0}", ID)
            If ID * IDpar > 0 Then sSelect &= " AND"
        End If
        If IDpar > 0 Then sSelect &= String.Format(" IDpar={0}", IDpar)
        If Not String.IsNullOrEmpty(ct) Then
            sSelect &= " AND cat=@cat"
            cmd.Parameters.AddWithValue("@cat", ct)
        End If
        cmd.Connection = cnn
        cmd.CommandText = sSelect
        DR = cmd.ExecuteReader
        If DR.HasRows Then
            DR.Read()
            Apri(DR)
            DR.Close()
            ' Stored totals are saved before the layers load because CalcMassaSup overwrites them;
            ' a positive stored value is put back, so only a missing or zero total falls back to
            ' the layer sum. For example, a stored spess of 0.30 with layers summing to 0.28 keeps
            ' 0.30.
            Dim xSpess As Double = mSpess, xMassaSup As Double = mMassaSup

            ' Layers are read only when the layer table name ends in "Mat"; any other name loads
            ' the wall row alone and leaves materiali unchanged.
            If tabellaMat.EndsWith("Mat") Then
                ApriParMat(cnn, tabellaMat, ID, IDpar)
                CalcMassaSup()
            End If
            If xSpess > 0 Then mSpess = xSpess
            If xMassaSup > 0 Then mMassaSup = xMassaSup
        Else
            DR.Close()
        End If
    End Sub
    ''' <summary>
    ''' Same steps as the OleDb overload, with one retry for tables whose key column is IDfin.
    ''' </summary>
    Public Overrides Sub Apri(ByVal cnn As Data.SQLite.SQLiteConnection, ByVal tabella As String, ByVal tabellaMat As String, ByVal ID As Integer, ByVal IDpar As Integer, Optional ct As String = "")
        Dim cmd As New SQLiteCommand
        Dim DR As SQLiteDataReader
        Dim sSelect As String = String.Format("SELECT * FROM {0} WHERE", tabella)
        If ID > 0 Then
            sSelect &= String.Format(" ID={0}", ID)
            If ID * IDpar > 0 Then sSelect &= " AND"
        End If
        If IDpar > 0 Then sSelect &= String.Format(" IDpar={0}", IDpar)
        If Not String.IsNullOrEmpty(ct) Then
            sSelect &= " AND cat=@cat"
            cmd.Parameters.AddWithValue("@cat", ct)
        End If
        cmd.Connection = cnn
        cmd.CommandText = sSelect
        Try
            DR = cmd.ExecuteReader
        Catch
            ' Replacing "ID=" changes only the ID filter, because the IDpar filter text is
            ' "IDpar=" and does not contain "ID="; " ID=3 AND IDpar=5" becomes " IDfin=3 AND
            ' IDpar=5". If the retry also fails, the exception reaches the caller.
            cmd.CommandText = sSelect.Replace("ID=", "IDfin=")
            DR = cmd.ExecuteReader
        End Try
        If DR.HasRows Then
            DR.Read()
            Apri(DR)
            DR.Close()
            Dim xSpess As Double = mSpess, xMassaSup As Double = mMassaSup

            If tabellaMat.EndsWith("Mat") Then
                ApriParMat(cnn, tabellaMat, ID, IDpar)
                CalcMassaSup()
            End If
            If xSpess > 0 Then mSpess = xSpess
            If xMassaSup > 0 Then mMassaSup = xMassaSup
        Else
            DR.Close()
        End If

    End Sub
    Public Overrides Sub Apri(ByVal DR As IDataReader)
        ' Column names are collected so that area, spess, massaSup and orient are read only when
        ' the row has them; the HashSet uses the default string comparer, so names must match in
        ' case. descr has no such check and must be present.
        Dim Campi = Enumerable.Range(0, DR.FieldCount).Select(Function(i) DR.GetName(i)).ToHashSet

        Descr = DR("descr").ToString
        If Campi.Contains("area") Then mArea = CDbl(DR("area"))
        If Campi.Contains("spess") Then mSpess = CDbl(DR("spess"))
        If Campi.Contains("massaSup") Then mMassaSup = CDbl(DR("massaSup"))
        mOrient = If(Campi.Contains("orient"), CInt(DR("orient")), 1)
    End Sub

    ''' <summary>
    ''' Replaces materiali with the wall's layers sorted by nr. After a failure it tries the shorter
    ''' table names pannMat and parMat, then IDfin in place of ID, and an exception from the last
    ''' attempt propagates. materiali is cleared only once a reader is open, so a total failure
    ''' leaves the previous layers in place.
    ''' </summary>
    Public Overridable Sub ApriParMat(ByVal cnn As OleDb.OleDbConnection, ByVal tabella As String, ByVal ID As Integer, ByVal IDpar As Integer)
        Dim cmd As New OleDbCommand
        Dim DR As OleDbDataReader
        Dim sSelect As String = String.Format("SELECT * FROM {0} WHERE", tabella)
        If ID > 0 Then
            sSelect &= String.Format(" ID={0}", ID)
            If ID * IDpar > 0 Then sSelect &= " AND "
        End If
        If IDpar > 0 Then sSelect &= String.Format(" IDpar={0}", IDpar)
        sSelect &= " ORDER BY nr"
        cmd.Connection = cnn
        cmd.CommandText = sSelect
        Try
            DR = cmd.ExecuteReader
        Catch
            Try
                cmd.CommandText = sSelect.Replace("pannelliMat", "pannMat").Replace("paretiMat", "parMat")
                DR = cmd.ExecuteReader
            Catch
                cmd.CommandText = sSelect.Replace("ID=", "IDfin=").Replace("pannelliMat", "pannMat")
                DR = cmd.ExecuteReader
            End Try
        End Try
        materiali.Clear()
        Do While DR.Read
            Dim mt As New ClsMateriale
            mt.Apri(DR)
            ' Extra per-layer data is loaded only when its flag is positive, each keyed by the
            ' wall's ID, IDpar and the current row's nr.
            If mt.CarDina.Bdina > 0 Then mt.CarDina.Apri(cnn, ID, IDpar, CInt(DR("nr")))
            If mt.DatiSost.TipoUnitDich > 0 Then mt.DatiSost.Apri(cnn, ID, IDpar, CInt(DR("nr")))
            materiali.Add(mt)
        Loop
        DR.Close()
    End Sub
    ''' <summary>
    ''' SQLite counterpart with a single fallback, which switches to IDfin and to the pannMat table
    ''' name.
    ''' </summary>
    Protected Overridable Sub ApriParMat(ByVal cnn As Data.SQLite.SQLiteConnection, ByVal tabella As String, ByVal ID As Integer, ByVal IDpar As Integer)
        Dim cmd As New SQLiteCommand
        Dim DR As SQLiteDataReader
        Dim sSelect As String = String.Format("SELECT * FROM {0} WHERE", tabella)
        If ID > 0 Then
            sSelect &= String.Format(" ID={0}", ID)
            If ID * IDpar > 0 Then sSelect &= " AND "
        End If
        If IDpar > 0 Then sSelect &= String.Format(" IDpar={0}", IDpar)
        sSelect &= " ORDER BY nr"
        cmd.Connection = cnn
        cmd.CommandText = sSelect
        cmd.Connection = cnn
        cmd.CommandText = sSelect
        Try
            DR = cmd.ExecuteReader
        Catch
            cmd.CommandText = sSelect.Replace("ID=", "IDfin=").Replace("pannelliMat", "pannMat")
            DR = cmd.ExecuteReader
        End Try
        materiali.Clear()
        Do While DR.Read
            Dim mt As New ClsMateriale
            mt.Apri(DR)
            If mt.CarDina.Bdina > 0 Then mt.CarDina.Apri(cnn, ID, IDpar, CInt(DR("nr")))
            If mt.DatiSost.TipoUnitDich > 0 Then mt.DatiSost.Apri(cnn, ID, IDpar, CInt(DR("nr")))
            materiali.Add(mt)
        Loop
        DR.Close()
    End Sub

    ''' <summary>
    ''' Writes the wall row in one INSERT with every column as a parameter, then each layer with nr
    ''' equal to list position + 1, matching the ORDER BY nr used when loading. Layers are written
    ''' only when tabellaMat ends in "Mat".
    ''' </summary>
    Public Overrides Sub Salva(ByVal cnn As OleDb.OleDbConnection, ByVal tabella As String, ByVal tabellaMat As String, ByVal ID As Integer, ByVal IDpar As Integer)
        Dim cmd As New OleDbCommand("", cnn)
        cmd.CommandText = String.Format("INSERT INTO {0} (ID, IDpar, descr, massaSup, spess, area, orient) ", tabella) & _
          "VALUES (@ID, @IDpar, @descr, @massaSup, @spess, @area, @orient)"
        With cmd.Parameters
            .AddWithValue("@ID", ID)
            .AddWithValue("@IDpar", IDpar)
            .AddWithValue("@descr", Descr)
            .AddWithValue("@massaSup", MassaSup)
            .AddWithValue("@spess", Spess)
            .AddWithValue("@area", Area)
            .AddWithValue("@orient", Orient)
        End With
        cmd.ExecuteNonQuery()
        If tabellaMat.EndsWith("Mat") Then
            For i As Integer = 0 To materiali.Count - 1
                materiali.Item(i).Salva(cnn, tabellaMat, ID, IDpar, i + 1)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Inserts only ID, IDpar and descr, then sets each other column with its own UPDATE so that a
    ''' table lacking a column can be extended on the spot: an UPDATE that fails adds the column and
    ''' is repeated. Numbers go into the SQL text after ZenvozoUtil.VirgPunto, while descr is passed
    ''' as a parameter.
    ''' </summary>
    Public Overrides Sub Salva(ByVal cnn As Data.SQLite.SQLiteConnection, ByVal tabella As String, ByVal tabellaMat As String, ByVal ID As Integer, ByVal IDpar As Integer)
        Dim cmd As New SQLiteCommand(cnn)

        cmd.CommandText = String.Format("INSERT INTO {0} (ID, IDpar, descr) VALUES ({1}, {2}, @descr)", tabella, ID, IDpar)
        cmd.Parameters.AddWithValue("@descr", Descr)
        With cmd
            Try
                .ExecuteNonQuery()
            Catch ex As Exception
                If ex.Message Like "*no such table*" Then
                    CreaTabella(cnn, tabella)
                Else
                    Dim cmdAlter As New SQLiteCommand("", cnn)
                    Try
                        cmdAlter.CommandText = String.Format("ALTER TABLE {0} ADD IDpar INTEGER DEFAULT 0", tabella)
                        cmdAlter.ExecuteNonQuery()
                    Catch

                    End Try
                    Try
                        cmdAlter.CommandText = String.Format("ALTER TABLE {0} RENAME IDfin TO ID", tabella)
                        cmdAlter.ExecuteNonQuery()
                    Catch
                        Try
                            cmdAlter.CommandText = String.Format("ALTER TABLE {0} ADD ID INTEGER DEFAULT 0", tabella)
                            cmdAlter.ExecuteNonQuery()
                        Catch

                        End Try
                    End Try
                End If
                .ExecuteNonQuery()
            End Try
            ' The @descr parameter is cleared because the following statements carry their values
            ' in the command text.
            .Parameters.Clear()

            Try
                .CommandText = String.Format("UPDATE {0} SET massaSup={1} WHERE ID={2} AND IDpar={3}", tabella, ZenvozoUtil.VirgPunto(mMassaSup.ToString), ID, IDpar)
                .ExecuteNonQuery()
            Catch
                .CommandText = String.Format("ALTER TABLE {0} ADD massaSup DOUBLE DEFAULT 0", tabella)
                .ExecuteNonQuery()
                .CommandText = String.Format("UPDATE {0} SET massaSup=0", tabella)
                .ExecuteNonQuery()
                .CommandText = String.Format("UPDATE {0} SET massaSup={1} WHERE ID={2} AND IDpar={3}", tabella, ZenvozoUtil.VirgPunto(mMassaSup.ToString), ID, IDpar)
                .ExecuteNonQuery()
            End Try
            Try
                .CommandText = String.Format("UPDATE {0} SET spess={1} WHERE ID={2} AND IDpar={3}", tabella, ZenvozoUtil.VirgPunto(mSpess.ToString), ID, IDpar)
                .ExecuteNonQuery()
            Catch
                .CommandText = String.Format("ALTER TABLE {0} ADD spess DOUBLE DEFAULT 0", tabella)
                .ExecuteNonQuery()
                .CommandText = String.Format("UPDATE {0} SET spess=0", tabella)
                .ExecuteNonQuery()
                .CommandText = String.Format("UPDATE {0} SET spess={1} WHERE ID={2} AND IDpar={3}", tabella, ZenvozoUtil.VirgPunto(mSpess.ToString), ID, IDpar)
                .ExecuteNonQuery()
            End Try
            Try
                .CommandText = String.Format("UPDATE {0} SET area={1} WHERE ID={2} AND IDpar={3}", tabella, ZenvozoUtil.VirgPunto(mArea.ToString), ID, IDpar)
                .ExecuteNonQuery()
            Catch
                ' An existing areaTot column is renamed to area, keeping its values; only if that
                ' rename fails is a new area column added.
                Try
                    .CommandText = String.Format("ALTER TABLE {0} RENAME areaTot TO area", tabella)
                    .ExecuteNonQuery()
                Catch
                    .CommandText = String.Format("ALTER TABLE {0} ADD area DOUBLE DEFAULT 0", tabella)
                    .ExecuteNonQuery()
                End Try
                .CommandText = String.Format("UPDATE {0} SET area={1} WHERE ID={2} AND IDpar={3}", tabella, ZenvozoUtil.VirgPunto(mArea.ToString), ID, IDpar)
                .ExecuteNonQuery()
            End Try
            Try
                .CommandText = String.Format("UPDATE {0} SET orient={1} WHERE ID={2} AND IDpar={3}", tabella, mOrient, ID, IDpar)
                .ExecuteNonQuery()
            Catch
                .CommandText = String.Format("ALTER TABLE {0} ADD orient INTEGER DEFAULT 1", tabella)
                .ExecuteNonQuery()
                .CommandText = String.Format("UPDATE {0} SET orient=1", tabella)
                .ExecuteNonQuery()
                .CommandText = String.Format("UPDATE {0} SET orient={1} WHERE ID={2} AND IDpar={3}", tabella, mOrient, ID, IDpar)
                .ExecuteNonQuery()
            End Try
            If tabellaMat.EndsWith("Mat") Then
                For i As Integer = 0 To materiali.Count - 1
                    materiali.Item(i).Salva(cnn, tabellaMat, ID, IDpar, i + 1)
                Next
            End If
        End With
    End Sub
    ''' <summary>
    ''' Saves the wall into the "pareti" archive, matched by description. If a wall with the same
    ''' descr exists, the user may be asked whether to overwrite; on consent the old pareti and
    ''' paretiMat rows are deleted and their IDpar reused, while a new wall takes the next free
    ''' IDpar. bSalva carries the choice back so that later calls can skip the question.
    ''' </summary>
    Public Overrides Sub Salva(ByVal cnn As Data.SQLite.SQLiteConnection, ByRef bSalva As ZenvozoIO.Salva)
        Dim cmd As New SQLiteCommand("SELECT * FROM pareti WHERE descr=@descr", cnn)
        cmd.Parameters.AddWithValue("@descr", Descr)
        Dim DR As SQLiteDataReader
        Dim IDpar As Integer = 1
        Try
            DR = cmd.ExecuteReader
            If DR.HasRows Then
                ' Sì and No show the archive dialog and store its result in bSalva, where a
                ' negative result cancels; Nessuna asks with a Yes/No box and turns Yes into Sì;
                ' any other value overwrites without asking.
                If (bSalva = ZenvozoIO.Salva.Sì) OrElse (bSalva = ZenvozoIO.Salva.No) Then
                    Dim frm As New FrmSalvaProgToArch
                    frm.lblSalva.Text = String.Format("Elemento '{0}' già presente, sovrascrivere?", Descr)
                    frm.ShowDialog()
                    bSalva = frm.DR
                    frm.Dispose()
                    frm = Nothing
                    If bSalva < 0 Then
                        DR.Close()
                        Exit Sub
                    End If
                ElseIf bSalva = ZenvozoIO.Salva.Nessuna Then
                    If MessageBox.Show(String.Format("Elemento '{0}' già presente, sovrascrivere?", Descr), "Salva", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                        DR.Close()
                        Exit Sub
                    Else
                        bSalva = ZenvozoIO.Salva.Sì
                    End If

                End If
                DR.Read()
                IDpar = CInt(DR("IDpar"))
                DR.Close()

                Elimina(cnn, IDpar, "pareti", "IDpar")
            Else
                DR.Close()
                cmd.Parameters.Clear()
                ' A new wall gets one above the largest IDpar in use. On an empty table MAX
                ' returns NULL, so CInt fails, the error is ignored and IDpar stays 1.
                cmd.CommandText = "SELECT MAX(IDpar) FROM pareti"
                Try
                    IDpar = CInt(cmd.ExecuteScalar()) + 1
                Catch

                End Try
                If bSalva <= 0 Then bSalva = ZenvozoIO.Salva.Sì
            End If
        Catch ex As Exception
            ' A missing pareti table is created here, and IDpar stays 1 for the first entry.
            If ex.Message Like "*no such table*" Then
                CreaTabella(cnn, "pareti")
            End If
            If bSalva <= 0 Then bSalva = ZenvozoIO.Salva.Sì
        End Try

        ' ID is passed as Nothing, which is 0 for an Integer, so archived rows are told apart only
        ' by IDpar.
        Salva(cnn, "pareti", "paretiMat", Nothing, IDpar)
    End Sub

    ''' <summary>
    ''' Deletes rows whose sPrimaryKey column equals ID from tabella and from its companion tabella
    ''' plus "Mat"; ("pareti", "IDpar") with ID 7 removes pareti and paretiMat rows with IDpar=7.
    ''' </summary>
    Public Overrides Sub Elimina(cnn As SQLiteConnection, ID As Integer, Optional tabella As String = "", Optional sPrimaryKey As String = "")
        Dim cmd As New SQLiteCommand(String.Format("DELETE FROM {0} WHERE {1}={2}", tabella, sPrimaryKey, ID), cnn)
        cmd.ExecuteNonQuery()
        cmd.CommandText = String.Format("DELETE FROM {0}Mat WHERE {1}={2}", tabella, sPrimaryKey, ID)
        cmd.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' Creates the wall table and its layer table, tabella plus "Mat", with the columns used by
    ''' Salva and ApriParMat; CREATE TABLE fails if the table already exists.
    ''' </summary>
    Public Overrides Sub CreaTabella(cnn As SQLiteConnection, Optional tabella As String = "")
        Dim sBase As String = String.Format("CREATE TABLE {0} (
        ID INTEGER DEFAULT 0,
        IDpar INTEGER DEFAULT 0,
        descr TEXT,
        orient INT DEFAULT 0,
        spess DOUBLE DEFAULT 0,
        massaSup DOUBLE DEFAULT 0,
        area DOUBLE DEFAULT 0)", tabella)
        Dim cmd As New SQLiteCommand(sBase, cnn)
        cmd.ExecuteNonQuery()
        cmd.CommandText = String.Format("CREATE TABLE {0}Mat (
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
        cmd.ExecuteNonQuery()
    End Sub
    ''' <summary>
    ''' Draws the wall section into a new bitmap, 200 by 200 when no picture box is given, assigns
    ''' it to pic when one is passed, and rebuilds stratiBounds. A picture wider than tall forces
    ''' the left-to-right layout and hides layer numbers, and mOrientGraf records the layout
    ''' actually used.
    ''' </summary>
    Public Overridable Function Grafico(Optional pic As PictureBox = Nothing) As Image
        Dim L As Integer = 200, H As Integer = 200, orientGraf As Integer = mOrient, maggiori As Boolean = True
        If pic IsNot Nothing Then
            L = pic.Width
            H = pic.Height
        End If
        If L > H Then
            orientGraf = 1
            maggiori = False
        End If
        mOrientGraf = orientGraf

        Dim retimg As New Bitmap(L, H)
        Using g As Graphics = Graphics.FromImage(retimg)
            stratiBounds.Clear()
            g.Clear(Color.White)
            ' With no layers the image stays blank and stratiBounds stays empty, so PointToIndex
            ' returns -1 and DropIndex returns 0.
            If Not materiali.Any Then
                If pic IsNot Nothing Then
                    pic.Image = retimg
                End If
                Return retimg
            End If
            ' Layers fill a frame at (10,10) of size L-30 by H-30; a 200 by 200 image gives 170 by
            ' 170, leaving room at the right and bottom for the numbers.
            Dim x As Single = 10, y As Single = 10, larg As Single = L - 10 - 20, alt As Single = H - 10 - 20
            Dim StrDisp As New Font("MS Sans Serif", 10)
            Dim idx As Integer = 0
            ' Totals are recomputed so that Spess equals the sum of layer thicknesses and the
            ' scaled layers fill the frame exactly.
            CalcMassaSup()


            ' Writes the 1-based layer number when labels are shown and does nothing otherwise, so
            ' the loop calls it the same way in both cases.
            Dim DisLbl As Action(Of Integer, Single, Single)

            If maggiori Then
                DisLbl = Sub(nr As Integer, px As Single, py As Single)
                             g.DrawString((nr + 1).ToString, StrDisp, Brushes.Black, px, py)
                         End Sub
            Else
                DisLbl = Sub(nr As Integer, px As Single, py As Single)
                         End Sub

            End If

            g.DrawRectangle(Pens.Black, 10, 10, larg, alt)
            For Each mtr In materiali

                Dim lar As Single
                Dim altStrato As Single
                ' Each layer's share of the frame is its thickness over the total: layers of 0.1
                ' and 0.3 in a 170-pixel frame get 42.5 and 127.5 pixels, along x for positive
                ' layouts and along y otherwise.
                If orientGraf > 0 Then
                    lar = CSng(mtr.Spess * larg / Spess)
                    altStrato = alt
                Else
                    lar = larg
                    altStrato = CSng(mtr.Spess * alt / Spess)
                End If
                Dim xs As Single = x
                Dim ys As Single = y
                Select Case orientGraf
                    Case 0, -2
                        DisegnaMateriale(g, xs, ys, lar, altStrato, mtr)
                        DisLbl(idx, L - 20, ys + altStrato / 2 - StrDisp.Size)
                        y = y + altStrato
                    Case -1
                        ' For -1 the running offset y is measured up from the frame bottom: with
                        ' H=200, a first layer of height 50 gets ys = 200-10-10-50 = 130 and ends
                        ' at the frame bottom, 180.
                        ys = H - 10 - y - altStrato
                        DisegnaMateriale(g, xs, ys, lar, altStrato, mtr)
                        DisLbl(idx, L - 20, ys + altStrato / 2 - StrDisp.Size / 2)
                        y = y + altStrato
                    Case Is > 0
                        DisegnaMateriale(g, xs, ys, lar, altStrato, mtr)
                        DisLbl(idx, xs + lar / 2 - StrDisp.Size / 2, H - 10 - StrDisp.Size)
                        x = x + lar
                End Select
                ' The stored rectangle is the one just drawn, so stratiBounds(j) matches
                ' materiali(j).
                stratiBounds.Add(New RectangleF(xs, ys, lar, altStrato))
                idx += 1
            Next
            StrDisp.Dispose()
            g.Flush()
        End Using
        If pic IsNot Nothing Then

            pic.Image = retimg
        End If

        Return retimg

    End Function
    ''' <summary>
    ''' Fills a layer with the colour ZenvozoGraf.Colore gives for its category, hatched with black
    ''' diagonals when bUte is 1, then outlines it in black.
    ''' </summary>
    Public Sub DisegnaMateriale(ByVal g As Graphics, ByVal x As Single, ByVal y As Single, ByVal larg As Single, ByVal alt As Single, ByVal mtr As ClsMateriale)
        Dim col As Color = ZenvozoGraf.Colore(mtr.cat)
        Dim myBrush As Brush
        If mtr.bUte = 1 Then
            myBrush = New HatchBrush(HatchStyle.BackwardDiagonal, Color.Black, col)
        Else
            myBrush = New SolidBrush(col)
        End If
        Using myBrush
            g.FillRectangle(myBrush, x, y, larg, alt)
        End Using
        g.DrawRectangle(Pens.Black, x, y, larg, alt)
    End Sub
    ''' <summary>
    ''' Marks a layer, usually a rectangle from stratiBounds, with a light blue fill at alpha 50 of
    ''' 255 so the layer below shows through, plus a 2.5-pixel blue border.
    ''' </summary>
    Public Sub EvidenziaStrato(ByVal g As Graphics, rect As RectangleF)
        Using evidBrush As New SolidBrush(Color.FromArgb(50, Color.LightSkyBlue)), evidPen As New Pen(Color.Blue, 2.5)
            g.FillRectangle(evidBrush, rect)
            g.DrawRectangle(evidPen, rect.X, rect.Y, rect.Width, rect.Height)
        End Using

    End Sub
    ''' <summary>
    ''' Returns the layer under a point, or -1 outside every layer or before Grafico has run.
    ''' RectangleF.Contains includes the left and top edges but not the right and bottom, so a point
    ''' on an edge shared by two layers goes to the layer that starts there.
    ''' </summary>
    Public Function PointToIndex(pt As Point) As Integer
        For j = 0 To stratiBounds.Count - 1

            If (stratiBounds(j).Contains(pt)) Then
                Return j
            End If
        Next
        Return -1
    End Function
    ''' <summary>
    ''' Repaints onto an existing Graphics from the cached stratiBounds without recomputing the
    ''' layout, so L and H should match the last Grafico size. Layers with no cached rectangle are
    ''' skipped, and layer indSkip is left empty to show a gap.
    ''' </summary>
    Public Sub GraficoDiretto(ByVal g As Graphics, ByVal L As Integer, ByVal H As Integer, ByVal indSkip As Integer)
        g.FillRectangle(Brushes.White, 0, 0, L, H)

        g.DrawRectangle(Pens.Black, 10, 10, L - 10 - 20, H - 10 - 20)
        For i As Integer = 0 To materiali.Count - 1
            If i < stratiBounds.Count Then
                Dim rect = stratiBounds(i)
                ' For the skipped layer, white lines erase the frame segments along it, while
                ' edges shared with a neighbour stay because the neighbour draws them. With L=200
                ' the frame's right edge is at 180, equal to L2, so rect.Right >= L2-1 picks the
                ' last layer in a left-to-right layout.
                If i = indSkip Then 'disegna trasparente il bordo cmq
                    Using clrPen As New Pen(Color.White)
                        Dim L2 As Single = L - 20
                        Dim H2 As Single = H - 20
                        If mOrientGraf <= 0 OrElse rect.X <= 11 Then g.DrawLine(clrPen, rect.X, rect.Y, rect.X, rect.Bottom)
                        If mOrientGraf <= 0 OrElse rect.Right >= L2 - 1 Then g.DrawLine(clrPen, rect.Right, rect.Y, rect.Right, rect.Bottom)
                        If mOrientGraf > 0 OrElse rect.Y <= 11 Then g.DrawLine(clrPen, rect.X, rect.Y, rect.Right, rect.Y)
                        If mOrientGraf > 0 OrElse rect.Bottom >= H2 - 1 Then g.DrawLine(clrPen, rect.X, rect.Bottom, rect.Right, rect.Bottom)
                    End Using
                Else
                    DisegnaMateriale(g, rect.X, rect.Y, rect.Width, rect.Height, materiali(i))
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Returns the insertion position for a point: i before layer i or i+1 after it, chosen by
    ''' which half of the layer holds the point. A point on the edge between layers i and i+1 gives
    ''' i+1 either way.
    ''' </summary>
    Public Function DropIndex(pt As Point) As Integer
        If Not stratiBounds.Any Then Return 0
        For i As Integer = 0 To stratiBounds.Count - 1
            Dim rect = stratiBounds(i)
            If mOrientGraf > 0 Then
                'asse incrementa  verso sx
                If pt.X >= rect.Left AndAlso pt.X <= rect.Right Then
                    If pt.X < rect.Left + rect.Width / 2 Then
                        Return i
                    Else
                        Return i + 1
                    End If
                End If
            Else
                If pt.Y >= rect.Top AndAlso pt.Y <= rect.Bottom Then
                    ' In layout -1 the next layer sits above, so Xor flips the choice: with layer
                    ' 0 spanning y 130 to 180, a point at y=140 in its upper half returns 1.
                    If (pt.Y < rect.Top + rect.Height / 2) Xor (mOrientGraf = -1) Then
                        Return i
                    Else
                        Return i + 1
                    End If
                End If
            End If
        Next
        ' A point outside every layer goes to position 0 when it lies before the first layer in
        ' drawing order (left of it, above it, or below it for -1), and otherwise to the end,
        ' which equals the layer count.
        If mOrientGraf > 0 Then
            If pt.X < stratiBounds.First.Left Then
                Return 0
            Else
                Return stratiBounds.Count
            End If
        Else
            If If(mOrientGraf = -1, pt.Y > stratiBounds.First.Bottom, pt.Y < stratiBounds.First.Top) Then
                Return 0
            Else
                Return stratiBounds.Count
            End If
        End If
    End Function
End Class
