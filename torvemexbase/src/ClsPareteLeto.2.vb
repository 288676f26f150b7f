''' <summary>
''' Extends a thermal wall element with nine per-orientation areas, a shading object tied to a
''' climate, a surface colour and several extra numeric and text settings, and loads and saves them
''' next to the base record. The default indexer keeps the total area mArea equal to the sum of the
''' nine slots, while the loaders rebuild that total as they read parOrient rows. Persistence comes
''' in pairs: Apri reads this element's row after the base class, ApriOrient reads its orientation
''' rows, and Salva and SalvaOrient write them back. Salva adds any column the table lacks and then
''' retries the write. Copies go through CreaCopia, which copies the added fields and clones the
''' shading.
''' </summary>
Public Class ClsPareteLeto
    Inherits ClsPareteTermica

    '*** inserito il 14/05/08
    Public tipoDato As Byte
    ''' <summary>
    ''' Backing field for bChius; Tipo treats the value 1 as a technical closure whatever the
    ''' orientation.
    ''' </summary>
    Private _bChius As Byte
    Public tipoInv As Byte
    Public posIso As Byte
    Public spessIso As Double
    Public UanteOp As Double
    Public isolante As String = ""
    Public indDB As Integer
    ''' <summary>
    ''' Nine slots, indexes 0 to 8; the indexer setter and the loaders keep mArea equal to their
    ''' sum, and SalvaOrient writes only slots above zero.
    ''' </summary>
    Protected mAreeOrient(8) As Double
    Private _Clima As ClsClima
    ''' <summary>
    ''' Every constructor builds this from Clima, so Clima has to be assigned before it.
    ''' </summary>
    Private _Ombre As ClsOmbre
    '*** Fine inserto 14/05/08
    '*** modifica integrale 20/05/08
    Public phiSol(12), phiEx(12), phiSolRif(12) As Double


    Public Property bChius() As Byte
        Get
            Return _bChius
        End Get
        Set(ByVal value As Byte)
            _bChius = value
        End Set
    End Property

    Public Property Clima() As ClsClima
        Get
            Return _Clima
        End Get
        Set(ByVal value As ClsClima)
            _Clima = value
        End Set
    End Property

    Public Property Ombre() As ClsOmbre
        Get
            Return _Ombre
        End Get
        Set(ByVal value As ClsOmbre)
            _Ombre = value
        End Set
    End Property

    ''' <summary>
    ''' A pure white stored colour (R, G and B all 255, alpha not checked) counts as unset: the
    ''' getter picks ZenvozoGraf.Colore("CLS") when mOrient is 0 or less, else "MUR", and stores it
    ''' on SupEst so later reads return it directly.
    ''' </summary>
    Public Property Colore() As Color
        Get
            If SupEst.Colore.R = 255 And SupEst.Colore.G = 255 And SupEst.Colore.B = 255 Then
                If mOrient <= 0 Then
                    SupEst.Colore = ZenvozoGraf.Colore("CLS")
                Else
                    SupEst.Colore = ZenvozoGraf.Colore("MUR")
                End If
            End If
            Return SupEst.Colore
        End Get
        Set(ByVal value As Color)
            SupEst.Colore = value
        End Set
    End Property
    ''' <summary>
    ''' bChius = 1 wins first; otherwise mOrient picks the label, e.g. bChius 0, mOrient 0, mBint 2
    ''' gives "Soffitto", mBint 0 gives "Copertura", and any orientation other than -1 or 0 gives
    ''' "Parete".
    ''' </summary>
    Public ReadOnly Property Tipo() As String
        Get
            Select Case Me.bChius
                Case 1
                    Return "Chiusura tecnica"
                Case Else
                    Select Case mOrient
                        Case -1
                            Return "Pavimento"
                        Case 0
                            If mBint = 0 Then
                                Return "Copertura"
                            Else
                                Return "Soffitto"
                            End If
                        Case Else
                            Return "Parete"
                    End Select
            End Select
        End Get
    End Property
    Public Sub New()
        ' The null-conditional passes Nothing as the climate when ZenvozoIO.Prog is Nothing, and
        ' Ombre is then built from that Nothing.
        Me.New(ZenvozoIO.Prog?.Clima)
    End Sub
    Public Sub New(ByVal cli As ClsClima)
        MyBase.New()
        Clima = cli
        ' Shading is created only after Clima is set so it receives this climate; the second
        ' argument is always 0 in these constructors.
        Ombre = New ClsOmbre(Clima, 0)
    End Sub
    ''' <summary>
    ''' Copies the construction of a generic thermal wall: each material is cloned so the two walls
    ''' do not share material objects, and the copied stored values overwrite the recomputed ones.
    ''' Orientation areas and shading are not taken from parTerm.
    ''' </summary>
    Public Sub New(ByRef cli As ClsClima, ByRef parTerm As ClsPareteTermica)
        MyBase.New()
        Clima = cli
        Ombre = New ClsOmbre(Clima, 0)
        With parTerm
            Descr = .Descr
            mOrient = .Orient
            For Each mater As ClsMateriale In .materiali
                materiali.Add(mater.Clone)
            Next
            ' CalcMassaSup runs only when materials exist, and its result is replaced by the
            ' source's MassaSup two lines below.
            If materiali.Any Then CalcMassaSup()
            mSpess = .Spess
            mMassaSup = .MassaSup
            ' CalcU's result is likewise overwritten by the source's U assigned to mU after it.
            If materiali.Any Then CalcU()
            mRse = .Rse
            mRsi = .Rsi
            mU = .U
            mYie = .Yie
            mChiInt = .ChiInt
        End With
    End Sub
    ''' <summary>
    ''' Takes only description, thickness, area, U and ChiInt from a ground element. The area goes
    ''' straight into mArea and leaves every mAreeOrient slot at 0, so the first write through the
    ''' indexer resets mArea to the sum of the slots.
    ''' </summary>
    Public Sub New(ByRef cli As ClsClima, ByRef et As ClsElemTerra)
        MyBase.New()
        Clima = cli
        Ombre = New ClsOmbre(Clima, 0)
        With et
            Descr = .Descr
            mSpess = .Spess
            mArea = .Area
            mU = .U
            mChiInt = .ChiInt
        End With
    End Sub
    ''' <summary>
    ''' Relies on the base CreaCopia returning a ClsPareteLeto instance, because CType throws
    ''' otherwise; the base fields are left to the base class and only the fields added here are
    ''' copied.
    ''' </summary>
    Protected Overrides Function CreaCopia() As ClsInvolucro
        Dim P As ClsPareteLeto
        P = CType(MyBase.CreaCopia, ClsPareteLeto)
        P.mChiEst = mChiEst
        P.tipoDato = tipoDato
        P.bChius = bChius
        P.tipoInv = tipoInv
        P.posIso = posIso
        P.spessIso = spessIso
        P.UanteOp = UanteOp
        P.isolante = isolante
        P.indDB = indDB
        ' Each assignment goes through the indexer, so P's mArea is recomputed on every pass and
        ' ends equal to the sum of the nine copied slots.
        For inx = 0 To 8
            P.AreeOrient(inx) = mAreeOrient(inx)
        Next

        ' The shading is cloned so that editing the copy's shading does not change the original.
        P.Ombre = Ombre.Clone

        Return P
    End Function
    ''' <summary>
    ''' Typed wrapper so callers get a ClsPareteLeto without casting the base copy.
    ''' </summary>
    Public Function Clone() As ClsPareteLeto
        Return CType(CreaCopia(), ClsPareteLeto)
    End Function
    ''' <summary>
    ''' Index must be 0 to 8, otherwise the array throws IndexOutOfRangeException. The setter
    ''' re-adds all nine slots, e.g. slots 1 = 10 and 3 = 5, then setting slot 3 to 7 gives mArea
    ''' 17.
    ''' </summary>
    Default Public Property AreeOrient(ByVal Index As Integer) As Double
        Get
            Return mAreeOrient(Index)
        End Get
        Set(ByVal value As Double)
            mAreeOrient(Index) = value
            mArea = mAreeOrient(0)
            For inx = 1 To 8
                mArea += mAreeOrient(inx)
            Next
        End Set
    End Property
    Public Function Asol(ByVal Index As Integer) As Double
        ' Product of SupEst.Alpha, the slot's area, mU and mRse; e.g. Alpha 0.6, area 10, U 0.5,
        ' Rse 0.04 gives 0.12.
        Asol = SupEst.Alpha * mAreeOrient(Index) * mU * mRse
    End Function
    Public Function AsolRif(ByVal Index As Integer) As Double
        ' Same product with mU replaced by ZenvozoIO.Prog.Urif; the index is mOrient capped at 1,
        ' so every orientation above 1 uses the entry at 1, while -1 and 0 pass unchanged.
        AsolRif = SupEst.Alpha * mAreeOrient(Index) * ZenvozoIO.Prog.Urif(Math.Min(mOrient, 1)) * mRse
    End Function

    ''' <summary>
    ''' The base row is read first; the added fields then come in separate Try groups, and a missing
    ''' or unconvertible column ends only its own group. E.g. with tipoInv and posIso present but
    ''' spessIso absent, those two are read and spessIso, UanteOp, isolante and indDB keep their
    ''' previous values.
    ''' </summary>
    Public Overrides Sub Apri(ByVal DR As System.Data.IDataReader)
        MyBase.Apri(DR)
        Try
            tipoDato = CByte(DR("tipoDato"))
            bChius = CByte(DR("bChius"))
        Catch
        End Try
        Try
            tipoInv = CByte(DR("tipoInv"))
            posIso = CByte(DR("posIso"))
            spessIso = CDbl(DR("spessIso"))
            UanteOp = CDbl(DR("UanteOp"))
            isolante = DR("isolante").ToString
            indDB = CInt(DR("indDb"))
        Catch
        End Try

        Try
            ' ChiInt and ChiEst come from the row only when the wall has no materials; with
            ' materials they keep whatever the base Apri left.
            If Not materiali.Any Then
                mChiInt = CDbl(DR("chiInt"))
                mChiEst = CDbl(DR("chiEst"))
            End If
        Catch dd As Exception

        End Try


        ' Outside any Try, so an exception while reading the outer surface reaches the caller.
        SupEst.Apri(DR)
    End Sub
    Public Overrides Sub ApriOrient(ByVal cnn As OleDb.OleDbConnection, ByVal ID As Integer)
        ' Rows come back sorted by orient, and each is passed to the IDataReader overload, which
        ' places it by its own orient value.
        Dim cmd As New OleDb.OleDbCommand(String.Format("SELECT * FROM parOrient WHERE IDpar={0} ORDER BY orient", ID), cnn)
        Try
            Dim DR As OleDb.OleDbDataReader = cmd.ExecuteReader
            ' With no rows the method returns before mArea is reset, so the areas already held
            ' stay as they are.
            If Not DR.HasRows Then Exit Sub
            ' The total is cleared here because the IDataReader overload only adds to it.
            mArea = 0
            Do While DR.Read
                ' Each row adds its orientation's area and shading.
                ApriOrient(DR)
            Loop
            DR.Close()
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Unlike the OleDb overload, shading is loaded as a whole through Ombre.Apri, and the rows
    ''' supply only areas.
    ''' </summary>
    Public Overrides Sub ApriOrient(ByVal cnn As System.Data.SQLite.SQLiteConnection, ByVal ID As Integer)
        Ombre.Apri(cnn, ID)
        Dim cmd As New SQLite.SQLiteCommand(String.Format("SELECT * FROM parOrient WHERE IDpar={0} ORDER BY orient", ID), cnn)
        Try
            Dim DR As SQLite.SQLiteDataReader = cmd.ExecuteReader
            If DR Is Nothing Then Exit Sub
            ' Rows fill slots by position in orient order, not by the orient column, e.g. rows
            ' with orient 0, 2 and 5 land in slots 0, 1 and 2.
            Dim [or] = 0
            mArea = 0
            Do While DR.Read
                Try
                    ' A bad area value skips both the store and the sum, but the counter still
                    ' advances, so later rows keep their positions; a tenth row would index past
                    ' slot 8, and this inner Try catches that.
                    mAreeOrient([or]) = CDbl(DR("area"))
                    mArea += mAreeOrient([or])
                Catch
                End Try
                [or] += 1
            Loop

        Catch
        End Try
    End Sub
    ''' <summary>
    ''' The row's orient column selects the slot, and the area is added to mArea without a reset, so
    ''' the caller must clear the total before the first row, as the OleDb overload does.
    ''' </summary>
    Public Overrides Sub ApriOrient(ByVal dr As System.Data.IDataReader)
        Try
            Dim orient As Integer
            orient = CInt(dr("orient"))
            mAreeOrient(orient) = CDbl(dr("area"))
            mArea += mAreeOrient(orient)
            With Ombre
                ' The three length and height pairs are read from columns L0 to L2 and H0 to H2,
                ' each pair in its own Try, so a missing pair leaves the others intact.
                For inx = 0 To 2
                    Try
                        .L(inx, orient) = CDbl(dr("L" & inx))
                        .H(inx, orient) = CDbl(dr("H" & inx))
                    Catch
                    End Try
                Next
                ' The three angles sit only under the outer Try, so a missing angle column skips
                ' the remaining angles, but the area has already been added by then.
                .Ang(0, orient) = CDbl(dr("angOstrEst"))
                .Ang(1, orient) = CDbl(dr("angAggOrizz"))
                .Ang(2, orient) = CDbl(dr("angAggVert"))
            End With
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' The base record is written first; then each added field gets its own UPDATE on the row
    ''' matching ID and IDpar. A failing UPDATE is taken to mean the column is absent: it is added
    ''' with default 0, every row is set to 0, and the UPDATE is repeated.
    ''' </summary>
    Public Overrides Sub Salva(ByVal cnn As OleDb.OleDbConnection, ByVal tabella As String, ByVal tabellaMat As String, ByVal ID As Integer, ByVal IDpar As Integer)
        MyBase.Salva(cnn, tabella, tabellaMat, ID, IDpar)
        Using cmd As New OleDb.OleDbCommand("", cnn)
        Try
            ' Numbers are passed through ZenvozoUtil.VirgPunto before they are put into the SQL
            ' text; the byte and integer fields below are added as they are.
            cmd.CommandText = String.Format("UPDATE {0} SET ChiInt=", tabella) & ZenvozoUtil.VirgPunto(mChiInt.ToString) & " WHERE ID=" & ID & " AND IDpar=" & IDpar
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            ' Only for ChiInt and ChiEst is the fallback wrapped, so a failure there is swallowed.
            ' For the later fields, a failing ALTER or retry leaves Salva and skips every field
            ' after it.
            Try
                cmd.CommandText = String.Format("ALTER TABLE {0} ADD ChiInt DOUBLE DEFAULT 0", tabella)
                cmd.ExecuteNonQuery()
                ' No WHERE clause: this sets the new column to 0 on every row of the table before
                ' this row gets its real value.
                cmd.CommandText = String.Format("UPDATE {0} SET ChiInt=0", tabella)
                cmd.ExecuteNonQuery()
                cmd.CommandText = String.Format("UPDATE {0} SET ChiInt=", tabella) & ZenvozoUtil.VirgPunto(mChiInt.ToString) & " WHERE ID=" & ID & " AND IDpar=" & IDpar
                cmd.ExecuteNonQuery()
            Catch

            End Try
        End Try
        Try
            cmd.CommandText = String.Format("UPDATE {0} SET ChiEst=", tabella) & ZenvozoUtil.VirgPunto(mChiEst.ToString) & " WHERE ID=" & ID & " AND IDpar=" & IDpar
            cmd.ExecuteNonQuery()
        Catch
            Try
                cmd.CommandText = String.Format("ALTER TABLE {0} ADD ChiEst DOUBLE DEFAULT 0", tabella)
                cmd.ExecuteNonQuery()
                cmd.CommandText = String.Format("UPDATE {0} SET ChiEst=0", tabella)
                cmd.ExecuteNonQuery()
                cmd.CommandText = String.Format("UPDATE {0} SET ChiEst=", tabella) & ZenvozoUtil.VirgPunto(mChiEst.ToString) & " WHERE ID=" & ID & " AND IDpar=" & IDpar
                cmd.ExecuteNonQuery()
            Catch
            End Try
        End Try
        Try
            cmd.CommandText = String.Format("UPDATE {0} SET tipoDato=", tabella) & tipoDato & " WHERE ID=" & ID & " AND IDpar=" & IDpar
            cmd.ExecuteNonQuery()
        Catch Ex As Exception
            ' In this overload tipoDato is created as BYTE; the SQLite overload uses TINYINT.
            cmd.CommandText = String.Format("ALTER TABLE {0} ADD tipoDato BYTE DEFAULT 0", tabella)
            cmd.ExecuteNonQuery()
            cmd.CommandText = String.Format("UPDATE {0} SET tipoDato=0", tabella)
            cmd.ExecuteNonQuery()
            cmd.CommandText = String.Format("UPDATE {0} SET tipoDato=", tabella) & tipoDato & " WHERE ID=" & ID & " AND IDpar=" & IDpar
            cmd.ExecuteNonQuery()
        End Try
        Try
            cmd.CommandText = String.Format("UPDATE {0} SET bChius=", tabella) & bChius & " WHERE ID=" & ID & " AND IDpar=" & IDpar
            cmd.ExecuteNonQuery()
        Catch
            cmd.CommandText = String.Format("ALTER TABLE {0} ADD bChius TINYINT DEFAULT 0", tabella)
            cmd.ExecuteNonQuery()
            cmd.CommandText = String.Format("UPDATE {0} SET bChius=0", tabella)
            cmd.ExecuteNonQuery()
            cmd.CommandText = String.Format("UPDATE {0} SET bChius=", tabella) & bChius & " WHERE ID=" & ID & " AND IDpar=" & IDpar
            cmd.ExecuteNonQuery()
        End Try

        Try
            cmd.CommandText = String.Format("UPDATE {0} SET tipoInv=", tabella) & tipoInv & " WHERE ID=" & ID & " AND IDpar=" & IDpar
            cmd.ExecuteNonQuery()
        Catch
            cmd.CommandText = String.Format("ALTER TABLE {0} ADD tipoInv TINYINT DEFAULT 0", tabella)
            cmd.ExecuteNonQuery()
            cmd.CommandText = String.Format("UPDATE {0} SET tipoInv=0", tabella)
            cmd.ExecuteNonQuery()
            cmd.CommandText = String.Format("UPDATE {0} SET tipoInv=", tabella) & tipoInv & " WHERE ID=" & ID & " AND IDpar=" & IDpar
            cmd.ExecuteNonQuery()
        End Try

        Try
            cmd.CommandText = String.Format("UPDATE {0} SET posIso=", tabella) & posIso & " WHERE ID=" & ID & " AND IDpar=" & IDpar
            cmd.ExecuteNonQuery()
        Catch
            cmd.CommandText = String.Format("ALTER TABLE {0} ADD posIso TINYINT DEFAULT 0", tabella)
            cmd.ExecuteNonQuery()
            cmd.CommandText = String.Format("UPDATE {0} SET posIso=0", tabella)
            cmd.ExecuteNonQuery()
            cmd.CommandText = String.Format("UPDATE {0} SET posIso=", tabella) & posIso & " WHERE ID=" & ID & " AND IDpar=" & IDpar
            cmd.ExecuteNonQuery()
        End Try

        Try
            cmd.CommandText = String.Format("UPDATE {0} SET spessIso=", tabella) & ZenvozoUtil.VirgPunto(spessIso.ToString) & " WHERE ID=" & ID & " AND IDpar=" & IDpar
            cmd.ExecuteNonQuery()
        Catch
            cmd.CommandText = String.Format("ALTER TABLE {0} ADD spessIso DOUBLE DEFAULT 0", tabella)
            cmd.ExecuteNonQuery()
            cmd.CommandText = String.Format("UPDATE {0} SET spessIso=0", tabella)
            cmd.ExecuteNonQuery()
            cmd.CommandText = String.Format("UPDATE {0} SET spessIso=", tabella) & ZenvozoUtil.VirgPunto(spessIso.ToString) & " WHERE ID=" & ID & " AND IDpar=" & IDpar
            cmd.ExecuteNonQuery()
        End Try

        Try
            cmd.CommandText = String.Format("UPDATE {0} SET UanteOp=", tabella) & ZenvozoUtil.VirgPunto(UanteOp.ToString) & " WHERE ID=" & ID & " AND IDpar=" & IDpar
            cmd.ExecuteNonQuery()
        Catch
            cmd.CommandText = String.Format("ALTER TABLE {0} ADD UanteOp DOUBLE DEFAULT 0", tabella)
            cmd.ExecuteNonQuery()
            cmd.CommandText = String.Format("UPDATE {0} SET UanteOp=0", tabella)
            cmd.ExecuteNonQuery()
            cmd.CommandText = String.Format("UPDATE {0} SET UanteOp=", tabella) & ZenvozoUtil.VirgPunto(UanteOp.ToString) & " WHERE ID=" & ID & " AND IDpar=" & IDpar
            cmd.ExecuteNonQuery()
        End Try

        Try
            ' Single quotes are doubled so a name such as d'aria becomes 'd''aria' in the SQL
            ' text.
            cmd.CommandText = String.Format("UPDATE {0} SET isolante='", tabella) & isolante.Replace("'", "''") & "' WHERE ID=" & ID & " AND IDpar=" & IDpar
            cmd.ExecuteNonQuery()
        Catch
            ' The text column is added without a default and without the zero-fill step, and then
            ' only this row is set.
            cmd.CommandText = String.Format("ALTER TABLE {0} ADD isolante TEXT", tabella)
            cmd.ExecuteNonQuery()
            cmd.CommandText = String.Format("UPDATE {0} SET isolante='", tabella) & isolante.Replace("'", "''") & "' WHERE ID=" & ID & " AND IDpar=" & IDpar
            cmd.ExecuteNonQuery()
        End Try

        Try
            cmd.CommandText = String.Format("UPDATE {0} SET indDB=", tabella) & indDB & " WHERE ID=" & ID & " AND IDpar=" & IDpar
            cmd.ExecuteNonQuery()
        Catch
            ' indDB is the only added column created as INT.
            cmd.CommandText = String.Format("ALTER TABLE {0} ADD indDB INT DEFAULT 0", tabella)
            cmd.ExecuteNonQuery()
            cmd.CommandText = String.Format("UPDATE {0} SET indDB=0", tabella)
            cmd.ExecuteNonQuery()
            cmd.CommandText = String.Format("UPDATE {0} SET indDB=", tabella) & indDB & " WHERE ID=" & ID & " AND IDpar=" & IDpar
            cmd.ExecuteNonQuery()
        End Try
        '*** Fine inserto modifica 08/05/08 
        End Using
    End Sub
    ''' <summary>
    ''' Same sequence as the OleDb overload, using an SQLiteCommand; only the column type given to
    ''' tipoDato differs.
    ''' </summary>
    Public Overrides Sub Salva(ByVal cnn As System.Data.SQLite.SQLiteConnection, ByVal tabella As String, ByVal tabellaMat As String, ByVal ID As Integer, ByVal IDpar As Integer)
        MyBase.Salva(cnn, tabella, tabellaMat, ID, IDpar)
        Using cmd As New SQLite.SQLiteCommand(cnn)
        Try
            ' Same VirgPunto conversion as in the OleDb overload, and likewise the byte and
            ' integer fields are added to the text unchanged.
            cmd.CommandText = String.Format("UPDATE {0} SET ChiInt=", tabella) & ZenvozoUtil.VirgPunto(mChiInt.ToString) & " WHERE ID=" & ID & " AND IDpar=" & IDpar
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            Try
                cmd.CommandText = String.Format("ALTER TABLE {0} ADD ChiInt DOUBLE DEFAULT 0", tabella)
                cmd.ExecuteNonQuery()
                cmd.CommandText = String.Format("UPDATE {0} SET ChiInt=0", tabella)
                cmd.ExecuteNonQuery()
                cmd.CommandText = String.Format("UPDATE {0} SET ChiInt=", tabella) & ZenvozoUtil.VirgPunto(mChiInt.ToString) & " WHERE ID=" & ID & " AND IDpar=" & IDpar
                cmd.ExecuteNonQuery()
            Catch

            End Try
        End Try
        Try
            cmd.CommandText = String.Format("UPDATE {0} SET ChiEst=", tabella) & ZenvozoUtil.VirgPunto(mChiEst.ToString) & " WHERE ID=" & ID & " AND IDpar=" & IDpar
            cmd.ExecuteNonQuery()
        Catch
            Try
                cmd.CommandText = String.Format("ALTER TABLE {0} ADD ChiEst DOUBLE DEFAULT 0", tabella)
                cmd.ExecuteNonQuery()
                cmd.CommandText = String.Format("UPDATE {0} SET ChiEst=0", tabella)
                cmd.ExecuteNonQuery()
                cmd.CommandText = String.Format("UPDATE {0} SET ChiEst=", tabella) & ZenvozoUtil.VirgPunto(mChiEst.ToString) & " WHERE ID=" & ID & " AND IDpar=" & IDpar
                cmd.ExecuteNonQuery()
            Catch
            End Try
        End Try
        Try
            cmd.CommandText = String.Format("UPDATE {0} SET tipoDato=", tabella) & tipoDato & " WHERE ID=" & ID & " AND IDpar=" & IDpar
            cmd.ExecuteNonQuery()
        Catch Ex As Exception
            ' tipoDato is created as TINYINT here.
            cmd.CommandText = String.Format("ALTER TABLE {0} ADD tipoDato TINYINT DEFAULT 0", tabella)
            cmd.ExecuteNonQuery()
            cmd.CommandText = String.Format("UPDATE {0} SET tipoDato=0", tabella)
            cmd.ExecuteNonQuery()
            cmd.CommandText = String.Format("UPDATE {0} SET tipoDato=", tabella) & tipoDato & " WHERE ID=" & ID & " AND IDpar=" & IDpar
            cmd.ExecuteNonQuery()
        End Try
        Try
            cmd.CommandText = String.Format("UPDATE {0} SET bChius=", tabella) & bChius & " WHERE ID=" & ID & " AND IDpar=" & IDpar
            cmd.ExecuteNonQuery()
        Catch
            cmd.CommandText = String.Format("ALTER TABLE {0} ADD bChius TINYINT DEFAULT 0", tabella)
            cmd.ExecuteNonQuery()
            cmd.CommandText = String.Format("UPDATE {0} SET bChius=0", tabella)
            cmd.ExecuteNonQuery()
            cmd.CommandText = String.Format("UPDATE {0} SET bChius=", tabella) & bChius & " WHERE ID=" & ID & " AND IDpar=" & IDpar
            cmd.ExecuteNonQuery()
        End Try

        Try
            cmd.CommandText = String.Format("UPDATE {0} SET tipoInv=", tabella) & tipoInv & " WHERE ID=" & ID & " AND IDpar=" & IDpar
            cmd.ExecuteNonQuery()
        Catch
            cmd.CommandText = String.Format("ALTER TABLE {0} ADD tipoInv TINYINT DEFAULT 0", tabella)
            cmd.ExecuteNonQuery()
            cmd.CommandText = String.Format("UPDATE {0} SET tipoInv=0", tabella)
            cmd.ExecuteNonQuery()
            cmd.CommandText = String.Format("UPDATE {0} SET tipoInv=", tabella) & tipoInv & " WHERE ID=" & ID & " AND IDpar=" & IDpar
            cmd.ExecuteNonQuery()
        End Try

        Try
            cmd.CommandText = String.Format("UPDATE {0} SET posIso=", tabella) & posIso & " WHERE ID=" & ID & " AND IDpar=" & IDpar
            cmd.ExecuteNonQuery()
        Catch
            cmd.CommandText = String.Format("ALTER TABLE {0} ADD posIso TINYINT DEFAULT 0", tabella)
            cmd.ExecuteNonQuery()
            cmd.CommandText = String.Format("UPDATE {0} SET posIso=0", tabella)
            cmd.ExecuteNonQuery()
            cmd.CommandText = String.Format("UPDATE {0} SET posIso=", tabella) & posIso & " WHERE ID=" & ID & " AND IDpar=" & IDpar
            cmd.ExecuteNonQuery()
        End Try

        Try
            cmd.CommandText = String.Format("UPDATE {0} SET spessIso=", tabella) & ZenvozoUtil.VirgPunto(spessIso.ToString) & " WHERE ID=" & ID & " AND IDpar=" & IDpar
            cmd.ExecuteNonQuery()
        Catch
            cmd.CommandText = String.Format("ALTER TABLE {0} ADD spessIso DOUBLE DEFAULT 0", tabella)
            cmd.ExecuteNonQuery()
            cmd.CommandText = String.Format("UPDATE {0} SET spessIso=0", tabella)
            cmd.ExecuteNonQuery()
            cmd.CommandText = String.Format("UPDATE {0} SET spessIso=", tabella) & ZenvozoUtil.VirgPunto(spessIso.ToString) & " WHERE ID=" & ID & " AND IDpar=" & IDpar
            cmd.ExecuteNonQuery()
        End Try

        Try
            cmd.CommandText = String.Format("UPDATE {0} SET UanteOp=", tabella) & ZenvozoUtil.VirgPunto(UanteOp.ToString) & " WHERE ID=" & ID & " AND IDpar=" & IDpar
            cmd.ExecuteNonQuery()
        Catch
            cmd.CommandText = String.Format("ALTER TABLE {0} ADD UanteOp DOUBLE DEFAULT 0", tabella)
            cmd.ExecuteNonQuery()
            cmd.CommandText = String.Format("UPDATE {0} SET UanteOp=0", tabella)
            cmd.ExecuteNonQuery()
            cmd.CommandText = String.Format("UPDATE {0} SET UanteOp=", tabella) & ZenvozoUtil.VirgPunto(UanteOp.ToString) & " WHERE ID=" & ID & " AND IDpar=" & IDpar
            cmd.ExecuteNonQuery()
        End Try

        Try
            cmd.CommandText = String.Format("UPDATE {0} SET isolante='", tabella) & isolante.Replace("'", "''") & "' WHERE ID=" & ID & " AND IDpar=" & IDpar
            cmd.ExecuteNonQuery()
        Catch
            cmd.CommandText = String.Format("ALTER TABLE {0} ADD isolante TEXT", tabella)
            cmd.ExecuteNonQuery()
            cmd.CommandText = String.Format("UPDATE {0} SET isolante='", tabella) & isolante.Replace("'", "''") & "' WHERE ID=" & ID & " AND IDpar=" & IDpar
            cmd.ExecuteNonQuery()
        End Try

        Try
            cmd.CommandText = String.Format("UPDATE {0} SET indDB=", tabella) & indDB & " WHERE ID=" & ID & " AND IDpar=" & IDpar
            cmd.ExecuteNonQuery()
        Catch
            cmd.CommandText = String.Format("ALTER TABLE {0} ADD indDB INT DEFAULT 0", tabella)
            cmd.ExecuteNonQuery()
            cmd.CommandText = String.Format("UPDATE {0} SET indDB=0", tabella)
            cmd.ExecuteNonQuery()
            cmd.CommandText = String.Format("UPDATE {0} SET indDB=", tabella) & indDB & " WHERE ID=" & ID & " AND IDpar=" & IDpar
            cmd.ExecuteNonQuery()
        End Try
        '*** Fine inserto modifica 08/05/08 
        End Using
    End Sub
    ''' <summary>
    ''' Writes only slots with positive area, saving that slot's shading through Ombre.Salva and
    ''' then updating its area. It issues only UPDATE statements, so rows in parOrient must already
    ''' exist, and slots at zero leave their rows untouched.
    ''' </summary>
    Public Overrides Sub SalvaOrient(ByVal cnn As OleDb.OleDbConnection, ByVal ID As Integer)

        For inx = 0 To 8
            If mAreeOrient(inx) > 0 Then
                Dim cmd2 As New OleDb.OleDbCommand("", cnn)
                Ombre.Salva(cnn, ID, inx)
                Dim param As OleDb.OleDbParameterCollection

                cmd2.CommandText = "UPDATE parOrient SET area=@area WHERE IDpar=@IDpar AND orient=@orient"
                param = cmd2.Parameters
                ' OleDb binds parameters by position, not by name, so these three must be added in
                ' the same order as their placeholders appear in the statement.
                param.AddWithValue("@area", mAreeOrient(inx))
                param.AddWithValue("@IDpar", ID)
                param.AddWithValue("@orient", inx)

                cmd2.ExecuteNonQuery()

            End If
        Next
    End Sub
End Class
