Imports torvemex.graf.TipoAreaGraf
Imports System.Data.OleDb
Imports System.Data.SQLite
Imports System.Drawing

''' <summary>
''' Extends ClsPareteTermica with per-orientation shade entries, insulation data and the saving of
''' the extra columns. The nine entries in Ombre drive Area, Asol, AsolRif and the IOmbra.Ombra
''' lookup, so most members need Ombre to be filled.
''' </summary>
Public Class ClsPareteLeto
    Inherits ClsPareteTermica
    Implements ClsInvolucro.IOmbra
    ''' <summary>
    ''' Saved to and loaded from column tipoDato. Apri reads it in the same Try as bChius, so a row
    ''' without tipoDato also leaves Bchius unread.
    ''' </summary>
    Public tipoDato As Byte
    ''' <summary>
    ''' When this is 1, Tipo reports a technical closure whatever the orientation; any other value
    ''' lets the orientation decide.
    ''' </summary>
    Public Property Bchius As Byte
    Public tipoInv As Byte
    Public posIso As Byte
    Public spessIso As Double
    Public UanteOp As Double
    Public isolante As String = ""
    Public indDB As Integer
    ''' <summary>
    ''' Nine slots, indices 0 to 8. They stay Nothing until a constructor or the Ombre setter fills
    ''' them, and Area checks slot 0 to detect this state.
    ''' </summary>
    Private mOmbre(8) As ClsOmbra
    Public phiSol(12) As Double
    Public phiEx(12) As Double
    Public phiSolRif(12) As Double
    ''' <summary>
    ''' Pure white counts as "no colour chosen"; the alpha channel is not checked.
    ''' </summary>
    Public Property Colore As Color
        Get
            ' For an unset colour the getter picks a default by orientation and writes it back
            ' into SupEst, so reading the property changes state. A colour that is meant to be
            ' white is replaced the same way.
            If Me.SupEst.Colore.R = 255 And Me.SupEst.Colore.G = 255 And Me.SupEst.Colore.B = 255 Then
                ' An mOrient of 0 or below, which covers the floor and roof/ceiling cases of Tipo,
                ' takes the "CLS" colour; anything above takes "MUR".
                If Me.mOrient <= 0 Then
                    Me.SupEst.Colore = ZenvozoGraf.Colore("CLS")
                Else
                    Me.SupEst.Colore = ZenvozoGraf.Colore("MUR")
                End If
            End If
            Return Me.SupEst.Colore
        End Get
        Set(value As Color)
            Me.SupEst.Colore = value
        End Set
    End Property
    ReadOnly Property Tipo As String
        Get
            ' The closure check comes first, so a closure with mOrient -1 still reads as a
            ' technical closure and not as a floor.
            If Bchius = 1 Then
                Return "Chiusura tecnica"
            Else
                Select Case Me.mOrient
                    Case -1
                        Return "Pavimento"
                    Case 0
                        ' For a horizontal element, mBint 0 gives a roof and any other value gives
                        ' a ceiling.
                        If Me.mBint = 0 Then
                            Return "Copertura"
                        Else
                            Return "Soffitto"
                        End If
                    ' Every other orientation is a wall, including values below -1.
                    Case Else
                        Return "Parete"
                End Select
            End If
        End Get
    End Property
    ''' <summary>
    ''' The setter replaces the whole array reference, so the caller's array becomes shared with
    ''' this element.
    ''' </summary>
    Public Overridable Property Ombre() As ClsOmbra() Implements ClsInvolucro.IOmbra.Ombre
        Get
            Return mOmbre
        End Get
        Set(value As ClsOmbra())
            mOmbre = value
        End Set
    End Property

    Sub New()
        MyBase.New()

        ' Shade entries are built only when a project with climate data is loaded. Otherwise the
        ' slots stay Nothing and Area falls back to mArea. Asol, AsolRif, CreaCopia and the
        ' shade-saving Salva need Ombre to be set before they run.
        If Not ZenvozoIO.Prog Is Nothing Then
            If Not ZenvozoIO.Prog.Clima Is Nothing Then
                ' Each entry gets its own index j from 0 to 8 and a quantity of 0.
                Me.Ombre = Enumerable.Range(0, 9).Select(Function(j) New ClsOmbra(j, 0)).ToArray
            End If
        End If
    End Sub

    ''' <summary>
    ''' The base parameterless constructor runs implicitly first. Unlike the default constructor,
    ''' this one always fills the shade slots.
    ''' </summary>
    Sub New(parTerm As ClsPareteTermica)
        Me.Ombre = Enumerable.Range(0, 9).Select(Function(j) New ClsOmbra(j, 0)).ToArray
        With parTerm
            Me.Descr = .Descr
            Me.mOrient = .Orient
            For Each mt As ClsMateriale In .materiali
                Me.materiali.Add(mt.Clone)
            Next
            ' The recomputations run only when there are layers. The source's mass and U are then
            ' assigned after CalcMassaSup and CalcU, so parTerm's stored figures win over the
            ' recomputed ones.
            If Me.materiali.Any Then Me.CalcMassaSup()
            Me.mSpess = .Spess
            Me.mMassaSup = .MassaSup
            If Me.materiali.Any Then Me.CalcU()
            Me.mRse = .Rse
            Me.mRsi = .Rsi
            Me.mU = .U
            Me.mYie = .Yie
            Me.mChiInt = .ChiInt
        End With
    End Sub

    Protected Overrides Function CreaCopia() As ClsInvolucro
        ' The base copy is narrowed to ClsPareteLeto, so the base must produce an instance of this
        ' runtime type. Only the fields declared in this class are copied below.
        Dim sorg As ClsPareteLeto = MyBase.CreaCopia()
        With sorg
            .tipoDato = Me.tipoDato
            .Bchius = Me.Bchius
            .tipoInv = Me.tipoInv
            .posIso = Me.posIso
            .spessIso = Me.spessIso
            .UanteOp = Me.UanteOp
            .isolante = Me.isolante
            .indDB = Me.indDB
            ' Each of the nine shade entries is replaced by its own Clone. All nine slots of this
            ' element must be non-Nothing.
            For i = 0 To 8
                .Ombre(i) = Me.Ombre(i).Clone
            Next
        End With
        Return sorg
    End Function
    ''' <summary>
    ''' Typed wrapper over CreaCopia, so callers get a ClsPareteLeto without casting.
    ''' </summary>
    Public Function Clone() As ClsPareteLeto
        Return DirectCast(CreaCopia(), ClsPareteLeto)
    End Function

    Public Overrides Property Area As Double
        Get
            ' Shaded quantities take priority. With entries of Qta 10 at index 2 and 5 at index 4,
            ' the area is 15 whatever mArea holds. mArea is returned only when the total is 0 or
            ' less, or when the slots are unfilled.
            Dim parea As Double = If(Ombre(0) Is Nothing, 0, Enumerable.Range(0, 9).Sum(Function(j) Me.Ombre(j).Qta))
            If parea > 0 Then Return parea Else Return mArea
        End Get
        Set(ByVal value As Double)
            ' Only mArea is written. Once any shade quantity is positive, setting Area has no
            ' visible effect on the getter.
            mArea = value
        End Set
    End Property
    ''' <summary>
    ''' Absorbed solar factor for one orientation slot: alpha times that slot's quantity times U
    ''' times Rse. For example, alpha 0.6, Qta 10, U 0.5 and Rse 0.04 give 0.12. indOrient must be 0
    ''' to 8.
    ''' </summary>
    Public Function Asol(indOrient As Integer) As Double
        Return SupEst.Alpha * Me.Ombre(indOrient).Qta * mU * mRse
    End Function
    ''' <summary>
    ''' Same product, with U replaced by the project's reference value: Uclass when bClass is True,
    ''' Urif otherwise. Both are indexed by Math.Min(mOrient, 1), so every orientation above 1
    ''' shares the entry for 1, while -1 and 0 pass unchanged. Rse stays the element's own.
    ''' </summary>
    Public Function AsolRif(indOrient As Integer, bClass As Boolean) As Double
        Return SupEst.Alpha * Me.Ombre(indOrient).Qta * If(bClass, ZenvozoIO.Prog.Uclass(Math.Min(Me.mOrient, 1)), ZenvozoIO.Prog.Urif(Math.Min(Me.mOrient, 1))) * Me.mRse
    End Function
    Public Overrides Sub Apri(DR As System.Data.IDataReader)
        ' Base fields load first; the reads below add this class's columns from the same row.
        MyBase.Apri(DR)
        ' Each Try group stops at its first missing or unconvertible column. That field and the
        ' rest of its group silently keep their earlier values. The groups are independent, so a
        ' failure here does not stop the insulation reads.
        Try
            tipoDato = DR("tipoDato")
            Me.Bchius = DR("bChius")
        Catch ex As Exception

        End Try

        ' Same rule: a row without tipoInv leaves all six insulation fields unchanged. A DBNull
        ' isolante becomes an empty string through ToString rather than failing.
        Try
            tipoInv = DR("tipoInv")
            posIso = DR("posIso")
            spessIso = DR("spessIso")
            UanteOp = DR("UanteOp")
            isolante = DR("isolante").ToString
            indDB = DR("indDb")
        Catch ex As Exception

        End Try
        Try
            ' Stored chiInt and chiEst are taken only when the element has no material layers;
            ' with layers, the current values are kept.
            If Not Me.materiali.Any Then
                mChiInt = DR("chiInt")
                mChiEst = DR("chiEst")
            End If
        Catch ex As Exception

        End Try

        ' This call is outside any Try, so an error while reading the outer surface reaches the
        ' caller.
        SupEst.Apri(DR)

    End Sub
    ''' <summary>
    ''' Saves the base columns first, then updates each extra column of the row keyed by both ID and
    ''' IDpar, one statement per column on a single command object.
    ''' </summary>
    Public Overrides Sub Salva(cnn As OleDbConnection, tabella As String, tabellaMat As String, ID As Integer, IDpar As Integer)
        MyBase.Salva(cnn, tabella, tabellaMat, ID, IDpar)


        Using cmd As New OleDbCommand("", cnn)
        With cmd
            ' Pattern for every column: try the UPDATE. If it fails, add the column with default
            ' 0, set it to 0 on every row, then repeat the UPDATE.
            Try

                .CommandText = String.Format("UPDATE {0} SET ChiInt=", tabella) & ZenvozoUtil.VirgPunto(mChiInt.ToString) & " WHERE ID=" & ID & " AND IDpar=" & IDpar
                .ExecuteNonQuery()
            Catch ex As Exception
                ' For ChiInt and ChiEst the recovery has its own Try, so a failed ALTER or UPDATE
                ' here is dropped and saving goes on.
                Try

                    .CommandText = String.Format("ALTER TABLE {0} ADD ChiInt DOUBLE DEFAULT 0", tabella)
                    .ExecuteNonQuery()
                    .CommandText = String.Format("UPDATE {0} SET ChiInt=0", tabella)
                    .ExecuteNonQuery()
                    .CommandText = String.Format("UPDATE {0} SET ChiInt=", tabella) & ZenvozoUtil.VirgPunto(mChiInt.ToString) & " WHERE ID=" & ID & " AND IDpar=" & IDpar
                    .ExecuteNonQuery()
                Catch
                End Try
            End Try
            Try
                .CommandText = String.Format("UPDATE {0} SET ChiEst=", tabella) & ZenvozoUtil.VirgPunto(mChiEst.ToString) & " WHERE ID=" & ID & " AND IDpar=" & IDpar
                .ExecuteNonQuery()
            Catch
                Try

                    .CommandText = String.Format("ALTER TABLE {0} ADD ChiEst DOUBLE DEFAULT 0", tabella)
                    .ExecuteNonQuery()
                    .CommandText = String.Format("UPDATE {0} SET ChiEst=0", tabella)
                    .ExecuteNonQuery()
                    .CommandText = String.Format("UPDATE {0} SET ChiEst=", tabella) & ZenvozoUtil.VirgPunto(mChiEst.ToString) & " WHERE ID=" & ID & " AND IDpar=" & IDpar
                    .ExecuteNonQuery()
                Catch
                End Try
            End Try
            Try

                .CommandText = String.Format("UPDATE {0} SET tipoDato=", tabella) & Me.tipoDato & " WHERE ID=" & ID & " AND IDpar=" & IDpar
                .ExecuteNonQuery()
            Catch ex As Exception
                ' Access gets BYTE for this column, whereas the SQLite overload uses TINYINT.
                .CommandText = String.Format("ALTER TABLE {0} ADD tipoDato BYTE DEFAULT 0", tabella)
                .ExecuteNonQuery()
                .CommandText = String.Format("UPDATE {0} SET tipoDato=0", tabella)
                .ExecuteNonQuery()
                .CommandText = String.Format("UPDATE {0} SET tipoDato=", tabella) & Me.tipoDato & " WHERE ID=" & ID & " AND IDpar=" & IDpar
                .ExecuteNonQuery()
            End Try

            Try

                .CommandText = String.Format("UPDATE {0} SET bChius=", tabella) & Me.Bchius & " WHERE ID=" & ID & " AND IDpar=" & IDpar
                .ExecuteNonQuery()
            Catch
                .CommandText = String.Format("ALTER TABLE {0} ADD bChius TINYINT DEFAULT 0", tabella)
                .ExecuteNonQuery()
                .CommandText = String.Format("UPDATE {0} SET bChius=0", tabella)
                .ExecuteNonQuery()
                .CommandText = String.Format("UPDATE {0} SET bChius=", tabella) & Me.Bchius & " WHERE ID=" & ID & " AND IDpar=" & IDpar
                .ExecuteNonQuery()
            End Try

            Try

                .CommandText = String.Format("UPDATE {0} SET tipoInv=", tabella) & Me.tipoInv & " WHERE ID=" & ID & " AND IDpar=" & IDpar
                .ExecuteNonQuery()
            Catch
                .CommandText = String.Format("ALTER TABLE {0} ADD tipoInv TINYINT DEFAULT 0", tabella)
                .ExecuteNonQuery()
                .CommandText = String.Format("UPDATE {0} SET tipoInv=0", tabella)
                .ExecuteNonQuery()
                .CommandText = String.Format("UPDATE {0} SET tipoInv=", tabella) & Me.tipoInv & " WHERE ID=" & ID & " AND IDpar=" & IDpar
                .ExecuteNonQuery()
            End Try
            Try

                .CommandText = String.Format("UPDATE {0} SET posIso=", tabella) & Me.posIso & " WHERE ID=" & ID & " AND IDpar=" & IDpar
                .ExecuteNonQuery()
            Catch
                .CommandText = String.Format("ALTER TABLE {0} ADD posIso TINYINT DEFAULT 0", tabella)
                .ExecuteNonQuery()
                .CommandText = String.Format("UPDATE {0} SET posIso=0", tabella)
                .ExecuteNonQuery()
                .CommandText = String.Format("UPDATE {0} SET posIso=", tabella) & Me.posIso & " WHERE ID=" & ID & " AND IDpar=" & IDpar
                .ExecuteNonQuery()
            End Try
            Try

                .CommandText = String.Format("UPDATE {0} SET spessIso=", tabella) & ZenvozoUtil.VirgPunto(Me.spessIso.ToString) & " WHERE ID=" & ID & " AND IDpar=" & IDpar
                .ExecuteNonQuery()
            Catch
                .CommandText = String.Format("ALTER TABLE {0} ADD spessIso DOUBLE DEFAULT 0", tabella)
                .ExecuteNonQuery()
                .CommandText = String.Format("UPDATE {0} SET spessIso=0", tabella)
                .ExecuteNonQuery()
                .CommandText = String.Format("UPDATE {0} SET spessIso=", tabella) & ZenvozoUtil.VirgPunto(Me.spessIso.ToString) & " WHERE ID=" & ID & " AND IDpar=" & IDpar
                .ExecuteNonQuery()
            End Try
            Try

                .CommandText = String.Format("UPDATE {0} SET UanteOp=", tabella) & ZenvozoUtil.VirgPunto(Me.UanteOp.ToString) & " WHERE ID=" & ID & " AND IDpar=" & IDpar
                .ExecuteNonQuery()
            Catch
                .CommandText = String.Format("ALTER TABLE {0} ADD UanteOp DOUBLE DEFAULT 0", tabella)
                .ExecuteNonQuery()
                .CommandText = String.Format("UPDATE {0} SET UanteOp=0", tabella)
                .ExecuteNonQuery()
                .CommandText = String.Format("UPDATE {0} SET UanteOp=", tabella) & ZenvozoUtil.VirgPunto(Me.UanteOp.ToString) & " WHERE ID=" & ID & " AND IDpar=" & IDpar
                .ExecuteNonQuery()
            End Try

            Try

                ' Single quotes in the insulation name are doubled so the name stays one SQL text
                ' literal; an apostrophe in the name is written as two.
                .CommandText = String.Format("UPDATE {0} SET isolante='", tabella) & Replace(Me.isolante, "'", "''") & "' WHERE ID=" & ID & " AND IDpar=" & IDpar
                .ExecuteNonQuery()
            Catch
                ' TEXT is added with no default and no reset pass, so the other rows hold Null in
                ' this column.
                .CommandText = String.Format("ALTER TABLE {0} ADD isolante TEXT", tabella)
                .ExecuteNonQuery()
                .CommandText = String.Format("UPDATE {0} SET isolante='", tabella) & Replace(Me.isolante, "'", "''") & "' WHERE ID=" & ID & " AND IDpar=" & IDpar
                .ExecuteNonQuery()
            End Try
            Try

                .CommandText = String.Format("UPDATE {0} SET indDB=", tabella) & Me.indDB & " WHERE ID=" & ID & " AND IDpar=" & IDpar
                .ExecuteNonQuery()
            Catch
                .CommandText = String.Format("ALTER TABLE {0} ADD indDB INT DEFAULT 0", tabella)
                .ExecuteNonQuery()
                .CommandText = String.Format("UPDATE {0} SET indDB=0", tabella)
                .ExecuteNonQuery()
                .CommandText = String.Format("UPDATE {0} SET indDB=", tabella) & Me.indDB & " WHERE ID=" & ID & " AND IDpar=" & IDpar
                .ExecuteNonQuery()
            End Try
        End With
        End Using
    End Sub
    ''' <summary>
    ''' Same column order and recovery rules as the OleDb overload, on a SQLiteCommand bound to cnn.
    ''' </summary>
    Public Overrides Sub Salva(cnn As SQLiteConnection, tabella As String, tabellaMat As String, ID As Integer, IDpar As Integer)
        MyBase.Salva(cnn, tabella, tabellaMat, ID, IDpar)


        Using cmd As New SQLiteCommand(cnn)
        With cmd
            Try

                .CommandText = String.Format("UPDATE {0} SET ChiInt=", tabella) & ZenvozoUtil.VirgPunto(mChiInt.ToString) & " WHERE ID=" & ID & " AND IDpar=" & IDpar
                .ExecuteNonQuery()
            Catch ex As Exception
                Try

                    .CommandText = String.Format("ALTER TABLE {0} ADD ChiInt DOUBLE DEFAULT 0", tabella)
                    ' SQLite's ADD with DEFAULT already gives existing rows the value 0, so the
                    ' UPDATE that follows writes that same value again.
                    .ExecuteNonQuery()
                    .CommandText = String.Format("UPDATE {0} SET ChiInt=0", tabella)
                    .ExecuteNonQuery()
                    .CommandText = String.Format("UPDATE {0} SET ChiInt=", tabella) & ZenvozoUtil.VirgPunto(mChiInt.ToString) & " WHERE ID=" & ID & " AND IDpar=" & IDpar
                    .ExecuteNonQuery()
                Catch
                End Try
            End Try
            Try
                .CommandText = String.Format("UPDATE {0} SET ChiEst=", tabella) & ZenvozoUtil.VirgPunto(mChiEst.ToString) & " WHERE ID=" & ID & " AND IDpar=" & IDpar
                .ExecuteNonQuery()
            Catch
                Try

                    .CommandText = String.Format("ALTER TABLE {0} ADD ChiEst DOUBLE DEFAULT 0", tabella)
                    .ExecuteNonQuery()
                    .CommandText = String.Format("UPDATE {0} SET ChiEst=0", tabella)
                    .ExecuteNonQuery()
                    .CommandText = String.Format("UPDATE {0} SET ChiEst=", tabella) & ZenvozoUtil.VirgPunto(mChiEst.ToString) & " WHERE ID=" & ID & " AND IDpar=" & IDpar
                    .ExecuteNonQuery()
                Catch
                End Try
            End Try
            Try

                .CommandText = String.Format("UPDATE {0} SET tipoDato=", tabella) & Me.tipoDato & " WHERE ID=" & ID & " AND IDpar=" & IDpar
                .ExecuteNonQuery()
            Catch ex As Exception
                .CommandText = String.Format("ALTER TABLE {0} ADD tipoDato TINYINT DEFAULT 0", tabella)
                .ExecuteNonQuery()
                .CommandText = String.Format("UPDATE {0} SET tipoDato=0", tabella)
                .ExecuteNonQuery()
                .CommandText = String.Format("UPDATE {0} SET tipoDato=", tabella) & Me.tipoDato & " WHERE ID=" & ID & " AND IDpar=" & IDpar
                .ExecuteNonQuery()
            End Try

            Try

                .CommandText = String.Format("UPDATE {0} SET bChius=", tabella) & Me.Bchius & " WHERE ID=" & ID & " AND IDpar=" & IDpar
                .ExecuteNonQuery()
            Catch
                .CommandText = String.Format("ALTER TABLE {0} ADD bChius TINYINT DEFAULT 0", tabella)
                .ExecuteNonQuery()
                .CommandText = String.Format("UPDATE {0} SET bChius=0", tabella)
                .ExecuteNonQuery()
                .CommandText = String.Format("UPDATE {0} SET bChius=", tabella) & Me.Bchius & " WHERE ID=" & ID & " AND IDpar=" & IDpar
                .ExecuteNonQuery()
            End Try

            Try

                .CommandText = String.Format("UPDATE {0} SET tipoInv=", tabella) & Me.tipoInv & " WHERE ID=" & ID & " AND IDpar=" & IDpar
                .ExecuteNonQuery()
            Catch
                .CommandText = String.Format("ALTER TABLE {0} ADD tipoInv TINYINT DEFAULT 0", tabella)
                .ExecuteNonQuery()
                .CommandText = String.Format("UPDATE {0} SET tipoInv=0", tabella)
                .ExecuteNonQuery()
                .CommandText = String.Format("UPDATE {0} SET tipoInv=", tabella) & Me.tipoInv & " WHERE ID=" & ID & " AND IDpar=" & IDpar
                .ExecuteNonQuery()
            End Try
            Try

                .CommandText = String.Format("UPDATE {0} SET posIso=", tabella) & Me.posIso & " WHERE ID=" & ID & " AND IDpar=" & IDpar
                .ExecuteNonQuery()
            Catch
                .CommandText = String.Format("ALTER TABLE {0} ADD posIso TINYINT DEFAULT 0", tabella)
                .ExecuteNonQuery()
                .CommandText = String.Format("UPDATE {0} SET posIso=0", tabella)
                .ExecuteNonQuery()
                .CommandText = String.Format("UPDATE {0} SET posIso=", tabella) & Me.posIso & " WHERE ID=" & ID & " AND IDpar=" & IDpar
                .ExecuteNonQuery()
            End Try
            Try

                .CommandText = String.Format("UPDATE {0} SET spessIso=", tabella) & ZenvozoUtil.VirgPunto(Me.spessIso.ToString) & " WHERE ID=" & ID & " AND IDpar=" & IDpar
                .ExecuteNonQuery()
            Catch
                .CommandText = String.Format("ALTER TABLE {0} ADD spessIso DOUBLE DEFAULT 0", tabella)
                .ExecuteNonQuery()
                .CommandText = String.Format("UPDATE {0} SET spessIso=0", tabella)
                .ExecuteNonQuery()
                .CommandText = String.Format("UPDATE {0} SET spessIso=", tabella) & ZenvozoUtil.VirgPunto(Me.spessIso.ToString) & " WHERE ID=" & ID & " AND IDpar=" & IDpar
                .ExecuteNonQuery()
            End Try
            Try

                .CommandText = String.Format("UPDATE {0} SET UanteOp=", tabella) & ZenvozoUtil.VirgPunto(Me.UanteOp.ToString) & " WHERE ID=" & ID & " AND IDpar=" & IDpar
                .ExecuteNonQuery()
            Catch
                .CommandText = String.Format("ALTER TABLE {0} ADD UanteOp DOUBLE DEFAULT 0", tabella)
                .ExecuteNonQuery()
                .CommandText = String.Format("UPDATE {0} SET UanteOp=0", tabella)
                .ExecuteNonQuery()
                .CommandText = String.Format("UPDATE {0} SET UanteOp=", tabella) & ZenvozoUtil.VirgPunto(Me.UanteOp.ToString) & " WHERE ID=" & ID & " AND IDpar=" & IDpar
                .ExecuteNonQuery()
            End Try

            Try

                .CommandText = String.Format("UPDATE {0} SET isolante='", tabella) & Replace(Me.isolante, "'", "''") & "' WHERE ID=" & ID & " AND IDpar=" & IDpar
                .ExecuteNonQuery()
            Catch
                ' As in the Access overload, the other rows hold Null here because no default is
                ' given.
                .CommandText = String.Format("ALTER TABLE {0} ADD isolante TEXT", tabella)
                .ExecuteNonQuery()
                .CommandText = String.Format("UPDATE {0} SET isolante='", tabella) & Replace(Me.isolante, "'", "''") & "' WHERE ID=" & ID & " AND IDpar=" & IDpar
                .ExecuteNonQuery()
            End Try
            Try

                .CommandText = String.Format("UPDATE {0} SET indDB=", tabella) & Me.indDB & " WHERE ID=" & ID & " AND IDpar=" & IDpar
                .ExecuteNonQuery()
            Catch
                .CommandText = String.Format("ALTER TABLE {0} ADD indDB INT DEFAULT 0", tabella)
                .ExecuteNonQuery()
                .CommandText = String.Format("UPDATE {0} SET indDB=0", tabella)
                .ExecuteNonQuery()
                .CommandText = String.Format("UPDATE {0} SET indDB=", tabella) & Me.indDB & " WHERE ID=" & ID & " AND IDpar=" & IDpar
                .ExecuteNonQuery()
            End Try
        End With
        End Using
    End Sub

    ''' <summary>
    ''' Links the element to a zone, structure and project, then saves its nine shade entries under
    ''' IDpar. The base Salva is not called, so this overload writes no columns of the element's own
    ''' row.
    ''' </summary>
    Public Overrides Sub Salva(cnn As OleDbConnection, IDzona As Integer, IDstrutt As Integer, IDpar As Integer, IDprog As Integer)


        ' OleDb binds parameters by position, not by name, so the AddWithValue calls must keep the
        ' order of the placeholders in the VALUES list.
        Using cmd As New OleDbCommand("INSERT INTO parProg (IDzona, IDstrutt, IDpar, IDprog) VALUES (@IDzona, @IDstrutt, @IDpar, @IDprog)", cnn)
        With cmd
            .Parameters.AddWithValue("@IDzona", IDzona)
            .Parameters.AddWithValue("@IDstrutt", IDstrutt)
            .Parameters.AddWithValue("@IDpar", IDpar)
            .Parameters.AddWithValue("@IDprog", IDprog)
            .ExecuteNonQuery()

        End With
        End Using
        ' Runs after the link insert. Every slot must be filled, since each entry saves itself
        ' with IDpar.
        For j = 0 To 8
            Ombre(j).Salva(cnn, IDpar)
        Next

    End Sub
#Region "Implemanetazione interfaccia ClsInvolucro.Iombra"
    ''' <summary>
    ''' Interface lookup of slot j's quantity; j must be 0 to 8 and the slot must be filled.
    ''' </summary>
    Private Function Ombra(j As Integer) As Double Implements ClsInvolucro.IOmbra.Ombra
        Return Ombre(j).Qta
    End Function
#End Region
End Class
