' Holds monthly airflow and electrical power figures for one ventilation unit and derives
' effective airflow, flow fractions, monthly energy and its two weighted splits from them.
' Property setters drive the recalculation: tightness class, duct type, pressure and the pressure
' flag feed CalcQexPm, which feeds CalcQ1ve, while the power setters feed CalcQel. Salva writes a
' header row plus twelve monthly rows through OleDb, and the Apri overloads read them back from an
' OleDb reader, an OleDb connection or a SQLite connection. Monthly arrays have thirteen slots,
' but every loop here uses indexes 1 to 12 only.
Imports System.Flags
Imports System.Data.OleDb
Imports torvemex.base.ZenvozoUtil
Imports torvemex.base
Imports System.Math
Imports System.Data.SQLite

Public Class ClsVentilatore
   Public descr As String
   ''' <summary>
   ''' Monthly arrays are sized 0 to 12, so Visual Basic index properties accept 0 to 12 and throw
   ''' IndexOutOfRangeException outside that range.
   ''' </summary>
   Private mQve(12), mWelN As Double
   Private mFrazPortate(12) As Double
   Private mClTenuta, mTipoCond, mBpress As Byte
   ''' <summary>
   ''' The 300 default is the same value the Bpress setter gives for any flag other than 1.
   ''' </summary>
   Private mPress As Double = 300
   Private mSupInt As Double
   Private mQexPm As Double
   Private mQveN As Double
   Private mQ1ve(12) As Double
   Private mFrazPotenze(12) As Double
   Private mWel(12) As Double
   Private mQel(12) As Double
   Private mQelTot As Double
   Private mQpRen(12) As Double
   Private mQpRenTot As Double
   Private mQpNren(12) As Double
   Private mQpNrenTot As Double
   Private mAnno As Integer
   ''' <summary>
   ''' catasto is copied by Clone but is not written by Salva or read by any Apri overload.
   ''' </summary>
   Public catasto As String = ""

   Public Sub Salva(ByRef cnn As OleDbConnection, ID As Integer)
       Dim i As Integer
       ' Salva deletes the unit's header row and monthly rows before inserting, so saving the same
       ' ID twice replaces the rows instead of duplicating them.
       Dim cmd = New OleDbCommand("DELETE FROM ventilatori WHERE IDvent=" & ID, cnn)
       Try
           cmd.ExecuteNonQuery()
           cmd.CommandText = "DELETE FROM ventilatoriMese WHERE IDvent=" & ID
           cmd.ExecuteNonQuery()
       Catch ex As Exception
           ' A failed delete is taken as a sign that the tables are missing, so they are created
           ' and the inserts below still run.
           CreaTabella(cnn)
       End Try
       ' Only stored inputs are saved; Q1ve, FrazPortate, Qel and the split values are not
       ' persisted and are rebuilt by the Apri overloads.
       cmd.CommandText = "INSERT INTO ventilatori (IDvent,descr,tipoCond,clTenuta,bPress,press,qExPm,supInt,qveN,WelN) VALUES (" _
           & ID & ",'" & Apo2(descr) & "'," & mTipoCond & "," & mClTenuta & "," & mBpress & "," _
           & VirgPunto(mPress.ToString) & "," _
           & VirgPunto(mQexPm.ToString) & "," _
           & VirgPunto(mSupInt.ToString) & "," & VirgPunto(mQveN.ToString) & "," & VirgPunto(mWelN.ToString) & ")"
       cmd.ExecuteNonQuery()

       'aggiorno il campo anno
       cmd.CommandText = "UPDATE ventilatori SET anno=" & mAnno & " WHERE IDvent=" & ID
       cmd.ExecuteNonQuery()

       For i = 1 To 12
           cmd.CommandText = "INSERT INTO ventilatoriMese (IDvent,mese,qve,Wel) VALUES (" _
           & ID & "," & i & "," & VirgPunto(mQve(i).ToString) & "," & VirgPunto(mWel(i).ToString) & ")"
           cmd.ExecuteNonQuery()
           ' frazPot is likewise set by a follow-up UPDATE keyed on ID and month after each
           ' monthly insert.
           cmd.CommandText = "UPDATE ventilatoriMese SET frazPot=" & VirgPunto(mFrazPotenze(i).ToString) & " WHERE IDvent=" & ID & " AND mese=" & i
           cmd.ExecuteNonQuery()
       Next
   End Sub
   '-------------------------------------------------------------------
   Public Sub Apri(ByRef dr As OleDbDataReader)
       ' All reads share one Try, so the first missing or unconvertible column silently leaves
       ' that field and every later one at its previous value.
       Try

           descr = dr("descr").ToString
           Try
               mAnno = dr("anno")
           Catch ex As Exception
           End Try
           mTipoCond = dr("tipoCond")
           mClTenuta = dr("clTenuta")
           mBpress = dr("bPress")
           mPress = dr("press")
           mQexPm = dr("qExPm")
           mSupInt = dr("supInt")
           ' This overload never reads qveN or the monthly rows, so those keep whatever the object
           ' already held.
           mWelN = dr("WelN")
       Catch ex As Exception
       End Try
       ' CalcQexPm recomputes mQexPm from class, duct type and pressure, so the qExPm value just
       ' read is replaced.
       CalcQexPm()

   End Sub
   '-------------------------------------------------------------------
   Public Sub Apri(ByRef cnn As OleDbConnection, ID As Integer)
       Dim cmd As New OleDbCommand("", cnn)
       Dim dr As OleDbDataReader = Nothing

       'apro la tabella dei ventilatori
       cmd.CommandText = "Select * FROM ventilatori WHERE IDvent=" & ID
       Try
           dr = cmd.ExecuteReader()
       Catch ex As Exception
       End Try
       ' If the query throws, the method returns with the object unchanged.
       If dr Is Nothing Then Exit Sub

       ' The result of Read is not checked; with no matching row, the column reads throw and the
       ' Try below swallows it.
       dr.Read()
       Try
           descr = dr("descr").ToString
           Try
               mAnno = dr("anno")
           Catch ex As Exception
           End Try
           mTipoCond = dr("tipoCond")
           mClTenuta = dr("clTenuta")
           mBpress = dr("bPress")
           mPress = dr("press")
           mQexPm = dr("qExPm")
           mSupInt = dr("supInt")
           mQveN = dr("qveN")
           mWelN = dr("WelN")
       Catch ex As Exception
       End Try
       dr.Close()
       CalcQexPm()

       'apro la tabella dei mesi 
       cmd.CommandText = "Select * FROM ventilatoriMese WHERE IDvent=" & ID & " ORDER BY mese"
       Try
           dr = cmd.ExecuteReader()
       Catch ex As Exception
       End Try
       If dr IsNot Nothing AndAlso Not dr.IsClosed Then
           While (dr.Read)
               ' The mese column is used directly as the array index, so each row lands in its own
               ' month slot.
               mQve(dr("mese")) = dr("qve")
               'questo così se è vuoto lascia frazPotenze a 0
               Try
                   mFrazPotenze(dr("mese")) = dr("frazPot")
               Catch ex As Exception
               End Try
               mWel(dr("mese")) = dr("Wel")
           End While
           dr.Close()

       End If
       ' Recomputes monthly energy from the Wel values just loaded. Wel was assigned to the field,
       ' so the setter did not run.
       CalcQel()

   End Sub
   ''' <summary>
   ''' Mirrors the OleDb overload step for step, using SQLite command and reader types.
   ''' </summary>
   Public Sub Apri(ByRef cnn As SQLiteConnection, ID As Integer)

       Dim cmd As New SQLiteCommand("", cnn)
       Dim dr As SQLiteDataReader = Nothing

       'apro la tabella dei ventilatori
       cmd.CommandText = "Select * FROM ventilatori WHERE IDvent=" & ID
       Try
           dr = cmd.ExecuteReader()
       Catch ex As Exception
       End Try
       If dr Is Nothing Then Exit Sub

       dr.Read()
       Try
           descr = dr("descr").ToString
           Try
               mAnno = dr("anno")
           Catch ex As Exception
           End Try
           mTipoCond = dr("tipoCond")
           mClTenuta = dr("clTenuta")
           mBpress = dr("bPress")
           mPress = dr("press")
           mQexPm = dr("qExPm")
           mSupInt = dr("supInt")
           mQveN = dr("qveN")
           mWelN = dr("WelN")
       Catch ex As Exception
       End Try
       dr.Close()
       CalcQexPm()

       'apro la tabella dei mesi 
       cmd.CommandText = "Select * FROM ventilatoriMese WHERE IDvent=" & ID & " ORDER BY mese"
       Try
           dr = cmd.ExecuteReader()
       Catch ex As Exception
       End Try
       If dr IsNot Nothing AndAlso Not dr.IsClosed Then
           While (dr.Read)
               mQve(dr("mese")) = dr("qve")
               'questo così se è vuoto lascia frazPotenze a 0
               Try
                   mFrazPotenze(dr("mese")) = dr("frazPot")
               Catch ex As Exception
               End Try
               mWel(dr("mese")) = dr("Wel")
           End While
           dr.Close()

       End If
       CalcQel()
   End Sub
   ''' <summary>
   ''' Each CREATE runs in its own Try, so an existing ventilatori table does not stop
   ''' ventilatoriMese from being created.
   ''' </summary>
   Private Sub CreaTabella(ByRef cnn As OleDbConnection)
       Dim cmd As OleDbCommand
       Dim ssql As String

       ssql = "CREATE TABLE ventilatori (
        IDvent INTEGER DEFAULT 0,
        descr TEXT,
        tipoCond BYTE DEFAULT 0,
        ClTenuta BYTE DEFAULT 0,
        bPress BYTE DEFAULT 0,
        press DOUBLE DEFAULT 0,
        qExpm DOUBLE DEFAULT 0,
        supInt DOUBLE DEFAULT 0,
        qVeN DOUBLE DEFAULT 0,
        WelN DOUBLE DEFAULT 0,
        anno INTEGER DEFAULT 0)"

       cmd = New OleDbCommand(ssql, cnn)
       Try
           cmd.ExecuteNonQuery()
       Catch ex As Exception
       End Try

       ssql = "CREATE TABLE ventilatoriMese (
        IDvent INTEGER DEFAULT 0,
        Mese INTEGER DEFAULT 0,
        Qve DOUBLE DEFAULT 0,
        Wel DOUBLE DEFAULT 0,
        frazPot DOUBLE DEFAULT 0)"

       cmd.CommandText = ssql
       Try
           cmd.ExecuteNonQuery()
       Catch ex As Exception
       End Try

   End Sub
   '-------------------------------------------------------------------
   Public Function Clone() As ClsVentilatore
       ' The constructor sets Anno from Prog.edif first; the copy at the end overwrites it with
       ' this object's year.
       Dim out As New ClsVentilatore
       Dim i As Integer

       With out
           .descr = descr
           ' Order matters here. Bpress resets Press, so Press must follow it. QexPm is
           ' recomputed by the three setters above it, so the stored value is assigned after
           ' them. WelN and FrazPotenze rebuild Wel, so the saved Wel values are copied last.
           ' QveN is copied, so FrazPortate match the original.
           .TipoCond = mTipoCond
           .ClTenuta = mClTenuta
           .Bpress = mBpress
           .Press = mPress
           .QexPm = mQexPm
           .SupInt = mSupInt
           .QveN = mQveN
           .WelN = mWelN
           For i = 1 To 12
               ' Each Qve assignment goes through the setter and re-runs CalcQ1ve, so effective
               ' flows and fractions are rebuilt along with the copy.
               .Qve(i) = mQve(i)
               .FrazPotenze(i) = mFrazPotenze(i)
               .Wel(i) = mWel(i)
           Next
           .Anno = mAnno
           .catasto = catasto
       End With

       Return out
   End Function


   '-------------------------------------------------------------------
   Public Property Anno As Integer
       Get
           Return mAnno
       End Get
       Set(v As Integer)
           ' Zero means the current year, and values below 100 are treated as two-digit years. For
           ' example, 30 becomes 2030, and 95 becomes 2095 and then drops to 1995 if that is past
           ' the current year. The result is then clamped to 1000 through 2100.
           mAnno = v
           If mAnno = 0 Then mAnno = Now.Year
           If mAnno < 100 Then
               mAnno += 2000
               If mAnno > Now.Year Then mAnno -= 100
           End If
           If mAnno < 1000 Then mAnno = 1000
           If mAnno > 2100 Then mAnno = 2100
       End Set
   End Property
   '-------------------------------------------------------------------
   Public Property ClTenuta As Byte
       Get
           Return mClTenuta
       End Get
       Set(v As Byte)
           mClTenuta = v
           CalcQexPm()
       End Set
   End Property
   Public Property TipoCond As Byte
       Get
           Return mTipoCond
       End Get
       Set(v As Byte)
           mTipoCond = v
           CalcQexPm()
       End Set
   End Property

   '-------------------------------------------------------------------
   Public Property Bpress As Byte
       Get
           Return mBpress
       End Get
       Set(v As Byte)
           mBpress = v
           ' Flag 1 selects 1200 and any other value selects 300, overwriting any pressure set
           ' earlier, so a custom Press must be set after Bpress.
           If Bpress = 1 Then
               mPress = 1200
           Else
               mPress = 300
           End If
           CalcQexPm()
       End Set
   End Property


   Public Property Press As Double
       Get
           Return mPress
       End Get
       Set(v As Double)
           mPress = v
           CalcQexPm()
       End Set
   End Property

   Public Property SupInt As Double
       Get
           Return mSupInt
       End Get
       Set(v As Double)
           mSupInt = v
           CalcQ1ve()
       End Set
   End Property
   Default Public Property Wel(ByVal index As Integer) As Double
       Get
           Return mWel(index)
       End Get
       Set(v As Double)
           ' Setting Wel directly leaves FrazPotenze unchanged, so a later WelN or FrazPotenze
           ' assignment rebuilds this month from the fraction and discards the direct value.
           mWel(index) = v
           CalcQel()
       End Set
   End Property


   Public ReadOnly Property QpNrenTot As Double
       Get
           Return mQpNrenTot
       End Get
   End Property
   Public ReadOnly Property QpNren(ByVal index As Integer) As Double
       Get
           Return mQpNren(index)
       End Get
   End Property
   Public ReadOnly Property QpRenTot As Double
       Get
           Return mQpRenTot
       End Get
   End Property
   Public ReadOnly Property QpRen(ByVal index As Integer) As Double
       Get
           Return mQpRen(index)
       End Get
   End Property


   Public ReadOnly Property QelTot As Double
       Get
           Return mQelTot
       End Get
   End Property
   Public ReadOnly Property Qel(ByVal index As Integer) As Double
       Get
           Return mQel(index)
       End Get
   End Property

   Public ReadOnly Property Q1ve(ByVal Index As Integer) As Double
       Get
           Return mQ1ve(Index)
       End Get
   End Property

   Public Property Qve(ByVal Index As Integer) As Double
       Get
           Return mQve(Index)
       End Get
       Set(v As Double)
           mQve(Index) = v
           CalcQ1ve()

       End Set
   End Property
   Public Property FrazPotenze(ByVal Index As Integer) As Double
       Get
           Return mFrazPotenze(Index)
       End Get
       Set(v As Double)
           mFrazPotenze(Index) = v
           ' The month's power is the fraction times the nominal power; for example, 0.5 with WelN
           ' 80 gives Wel 40.
           mWel(Index) = mFrazPotenze(Index) * mWelN
           CalcQel()
       End Set
   End Property

   Public ReadOnly Property FrazPortate(ByVal Index As Integer) As Double
       Get
           Return mFrazPortate(Index)
       End Get
   End Property

   Private Sub CalcQexPm()
       Dim C, B As Double
       Dim kErr As Double = 0.65
       ' Only classes 1 to 4 set C, so any other class leaves C at 0 and gives mQexPm 0 whenever
       ' pressure is non-zero.
       Select Case mClTenuta
           Case 1 : C = 0.027
           Case 2 : C = 0.009
           Case 3
               C = 0.003
               If mTipoCond = 3 Then C = 0.001
           Case 4 : C = 0.001
       End Select

       If mPress = 0 Then
           mQexPm = 0
       Else
           ' Worked example: class 1 at 300 gives 300^0.65 ≈ 40.75, and 0.001 × 0.027 × 40.75 ≈
           ' 0.0011.
           mQexPm = 0.001 * C * mPress ^ kErr
       End If
       ' Runs after every change to mQexPm, so effective flows always use the current value.
       CalcQ1ve()
   End Sub

   Private Sub CalcQel()
       Dim i As Integer
       ' Totals are reset before the loop, so repeated calls do not accumulate.
       mQelTot = 0
       mQpRenTot = 0
       mQpNrenTot = 0
       For i = 1 To 12
           ' The month's energy is power × 0.024 × GiorniMese(i); for example, Wel 100 with a
           ' 31-day month gives 74.4.
           mQel(i) = mWel(i) * 0.024 * GiorniMese(i)
           mQelTot += mQel(i)
           ' Both splits scale each month's energy by fPr(0) and fPnr(0) and sum into their totals
           ' alongside mQelTot.
           mQpRen(i) = mQel(i) * fPr(0)
           mQpRenTot += mQpRen(i)
           mQpNren(i) = mQel(i) * fPnr(0)
           mQpNrenTot += mQpNren(i)
       Next i
   End Sub

   Private Sub CalcQ1ve()
       Dim i As Integer
       'ventilazione effettiva
       For i = 1 To 12
           ' Effective flow is the monthly flow plus SupInt × mQexPm; for example, Qve 100, SupInt
           ' 200 and mQexPm 0.0011 give 100.22.
           mQ1ve(i) = mQve(i) + mSupInt * mQexPm
           'fraz. portata occorre qveN
           If mQveN = 0 Then
               mFrazPortate(i) = 0
           Else
               mFrazPortate(i) = mQ1ve(i) / mQveN
           End If
       Next
   End Sub
   '-------------------------------------------------------------------
   Public Property QexPm As Double
       Get
           Return mQexPm
       End Get
       Set(v As Double)
           ' A stored value set here holds only until the next ClTenuta, TipoCond, Bpress or Press
           ' assignment recomputes it.
           mQexPm = v
           CalcQ1ve()
       End Set
   End Property

   Public Property QveN As Double
       Get
           Return mQveN
       End Get
       Set(v As Double)
           mQveN = v
           CalcQ1ve()
       End Set
   End Property
   '-------------------------------------------------------------------
   Public Property WelN As Double
       Get
           Return mWelN
       End Get
       Set(v As Double)
           Dim i As Integer
           mWelN = v
           For i = 1 To 12
               ' Every month's power is rescaled from its fraction, so months with fraction 0 get
               ' Wel 0 whatever was set directly.
               mWel(i) = mFrazPotenze(i) * mWelN
           Next
           CalcQel()
       End Set
   End Property

   Public Sub New()
       ' The starting year comes from Prog.edif.Anno, falling back to the current year when that
       ' is zero; unlike the Anno setter, this path applies no two-digit or range adjustment.
       mAnno = Prog.edif.Anno
       If mAnno = 0 Then mAnno = Now.Year
   End Sub

End Class
