' Loads the pipes of one circuit from the SQLite database into ClsTubo objects and appends them to
' circ.tubazioni. ApriTubi picks a query from bDistr and bServizio, and falls back to queries with
' fewer filters when one throws. For each row it fills the pipe's fields, reads the insulation
' layers and monthly temperature row, optionally runs CalcPsi, and finally assigns Psi from column
' U. Zone lookups use edif.zoneU, so that list must be filled before the call. Columns that may be
' absent are read inside Try blocks, so databases lacking them still load.
Imports System.Data.SQLite
Imports torvemex.base

Partial Public Class ClsProgLeto
   Inherits ClsProg

   ''' <summary>
   ''' Only adds to circ.tubazioni, in IDtubo order, and never clears entries already there.
   ''' </summary>
   Private Sub ApriTubi(cnn As SQLiteConnection, circ As ClsCircuito, IDimp As Integer, IDcirc As Integer, bDistr As Byte, bServizio As Byte)
      Dim cmd As New SQLiteCommand("", cnn)
      Dim DbRs As SQLiteDataReader
      ' With bDistr 0 the query filters only by plant and circuit, and has no fallback, so a
      ' failure here leaves the method.
      If bDistr = 0 Then
         cmd.CommandText = "Select * FROM tubi WHERE IDimp=" & IDimp & " And IDcirc = " & IDcirc & " ORDER BY IDtubo"
         DbRs = cmd.ExecuteReader()
      Else
         ' Each fallback drops filters: first bAria and bServizio, then bDistr too. A table
         ' lacking those columns still returns the circuit's pipes.
         Try
            'ATTENZIONE Impianto FORZATO A ZERO !!!!!!!!!!!!!!!!
            If bServizio = 0 And IDimp = 1 Then
               ' The <= test widens the plant filter. With IDimp 1, rows with IDimp 0 are also
               ' returned for this circuit.
               cmd.CommandText = "Select * FROM tubi WHERE IDimp<=" & IDimp & " And IDcirc = " & IDcirc & " And bDistr=" & bDistr & " And bAria=" & circ.Baria & " And bServizio=" & bServizio & " ORDER BY IDtubo"
            Else
               cmd.CommandText = "Select * FROM tubi WHERE IDimp=" & IDimp & " And IDcirc = " & IDcirc & " And bDistr=" & bDistr & " And bAria=" & circ.Baria & " And bServizio=" & bServizio & " ORDER BY IDtubo"
            End If
            DbRs = cmd.ExecuteReader()
         Catch ex As Exception
            Try
               cmd.CommandText = "Select * FROM tubi WHERE IDimp=" & IDimp & " And IDcirc = " & IDcirc & " And bDistr=" & bDistr & " ORDER BY IDtubo"
               DbRs = cmd.ExecuteReader()
            Catch
               cmd.CommandText = "Select * FROM tubi WHERE IDimp=" & IDimp & " And IDcirc = " & IDcirc & " ORDER BY IDtubo"
               DbRs = cmd.ExecuteReader()
            End Try
         End Try
      End If
      If Not DbRs.IsClosed Then
         Do While DbRs.Read
            Dim o As New ClsTubo(circ.Baria, bServizio)
            With o
               Try
                  .descr = DbRs("descr").ToString
               Catch ex As Exception

               End Try
               Try
                  ' When the bUbic column is missing, the value is read from IDamb instead.
                  .Bubic = DbRs("bUbic")
               Catch ex As Exception
                  .Bubic = DbRs("IDamb") 'prima del passaggio 3.10.3 Ubic era IDamb
               End Try
               Try
                  .IDnonRisc = DbRs("IDnonRisc")
               Catch ex As Exception

               End Try
               If .IDnonRisc > 0 Then
                  ' IDnonRisc counts from 1, so zone 3 reads zoneU(2). Values above
                  ' zoneU.Count are reset to 0 and take no Btr.
                  If .IDnonRisc <= edif.zoneU.Count Then
                     ' CalcBtr runs for the zone before its Btr is copied, so the pipe gets the
                     ' value just computed.
                     edif.CalcBtr(.IDnonRisc - 1)
                     .Btr = edif.zoneU(.IDnonRisc - 1).Btr
                  Else
                     .IDnonRisc = 0
                  End If
               End If

               ' L, fStaff and UnIso are read outside any Try, so a missing column or a DBNull
               ' here throws out of the method.
               .L = DbRs("L")
               .fStaff = DbRs("fStaff")
               'nuova gestione componenti R 5.5.1
               Try
                  .NrBocch = DbRs("nrBocch")
                  .NrPompe = DbRs("nrPompe")
                  .NrValv = DbRs("nrValv")
               Catch ex As Exception

               End Try
               .PsiNiso = DbRs("UnIso")
               ' One Try covers the whole group, so a failure stops the rest. If column "z" is
               ' missing, BcalcPsi, D and Bisol are set, while Z through LambdaIso keep their
               ' defaults. Dint is given the same value as E.
               Try
                  .BcalcPsi = DbRs("bCalcPsi")
                  .D = DbRs("d")
                  .Bisol = DbRs("bIsol")
                  .Z = DbRs("z")
                  .TipoTerr = DbRs("tipoTerr")
                  .LambdaG = DbRs("lambdaG")
                  .Ue = DbRs("Ue")
                  .Ui = DbRs("Ui")
                  .Bcoppia = DbRs("bCoppia")
                  .E = DbRs("E")
                  .Dint = .E
                  .LambdaIso = DbRs("lambdaIso")
               Catch
               End Try
               'Coeff. R
               Try
                  .Krh = DbRs("krh")
               Catch ex As Exception

               End Try
               Try
                  .Bestraz = DbRs("bEstraz")
               Catch ex As Exception

               End Try
               Try
                  .Qve = DbRs("qVe")
                  .bThetaProg = DbRs("bThetaProg")
                  .IDcircTheta = DbRs("IDcircTheta")
                  .IDtuboTheta = DbRs("IDtuboTheta")
               Catch
               End Try
               Try
                  .Bsol = DbRs("bSol")
                  .Alpha = DbRs("alpha")
                  .BetaE = DbRs("betaE")
               Catch
               End Try


               'Apro isolanti (solo se aria)
               If circ.Baria = 0 Then
                  ' Insulation layers are loaded for each pipe, in column nr order. The fallback
                  ' query omits bServizio.
                  With New SQLiteCommand("", cnn)
                     Dim DbRs1 As SQLiteDataReader
                     Try
                        .CommandText = "Select * FROM tubiIsol WHERE IDimp=" & IDimp & " And bServizio=" & bServizio & " And bDistr=" & bDistr & " And IDcirc = " &
                                     IDcirc & " And IDtubo=" & CInt(DbRs("IDtubo")) & " ORDER BY nr"
                        DbRs1 = .ExecuteReader()
                     Catch
                        .CommandText = "Select * FROM tubiIsol WHERE IDimp=" & IDimp & " And bDistr=" & bDistr & " And IDcirc = " &
                                     IDcirc & " And IDtubo=" & CInt(DbRs("IDtubo")) & " ORDER BY nr"
                        DbRs1 = .ExecuteReader()
                     End Try
                     ' Finally closes the layer reader even when a lambda or spess value cannot be
                     ' read; layers added before the failure stay on the pipe.
                     Try
                        Do While DbRs1.Read
                           Dim MI As New ClsMateriale
                           With MI
                              .Lambda = DbRs1("lambda")
                              .Spess = DbRs1("spess")
                              o.isolanti.Add(MI)
                           End With
                        Loop
                     Catch ex As Exception

                     Finally
                        DbRs1.Close()
                     End Try
                  End With
               End If
            End With

            'Setto la destinazione d'uso come distribuzione qualora servizio ACS mandata con temp. progr. 
            'modif 6.1.0 spostato quà per problema di ordine di caricamento parametri nel tubo
            If bServizio = 1 And circ.Baria = 0 And bDistr = 1 Then
               ' This is assigned after all columns are loaded, so none of the reads above
               ' overwrites it.
               o.TipoCalcPsi = 1
            End If

            Try
               With New SQLiteCommand("Select * FROM tubiThetaA WHERE IDimp=" & IDimp &
                              " And bDistr=" & bDistr & " And IDcirc = " & IDcirc & " And IDtubo=" & CInt(DbRs("IDtubo")) &
                              " And bServizio=" & bServizio & " And bAria=" & circ.Baria, cnn)
                  Dim db1 As SQLiteDataReader
                  db1 = .ExecuteReader
                  If db1.Read() Then
                     ' Months are taken by column position: month i is ordinal i+5, so month 1 is
                     ' column 6 and month 12 is column 17. Only the first matching row is used.
                     For i As Integer = 1 To 12
                        o.ThetaA(i) = db1(i + 5) 'prima posizione mese
                     Next
                  End If
                  db1.Close()
               End With
            Catch

            End Try
            'Finito di caricare i parametri mi ri-calcolo i trasmittanze
            If o.BcalcPsi = 1 Then o.CalcPsi()
            ' Psi is assigned from column U after any CalcPsi call, so this is the last value Psi
            ' gets here.
            o.Psi = DbRs("U")

            ' Each pipe is added only after all of its parameters, layers and monthly values are
            ' loaded.
            circ.tubazioni.Add(o)
         Loop
         DbRs.Close()
      End If


   End Sub


End Class
