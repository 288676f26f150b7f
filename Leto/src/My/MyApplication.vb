Imports Microsoft.VisualBasic.ApplicationServices
Imports torvemex.base

Namespace My

    ''' <summary>
    ''' Start of Leto: databases, project, then the licence check; FrmMainLeto becomes the main form
    ''' only when the check calls back (DEMO days left, or an activation).
    ''' </summary>
    Partial Friend Class MyApplication

        Public Sub New()
            MyBase.New(AuthenticationMode.Windows)
            IsSingleInstance = False
            EnableVisualStyles = True
            SaveMySettingsOnExit = True
            ShutdownStyle = ShutdownMode.AfterMainFormCloses
        End Sub

        Protected Overrides Function OnStartup(eventArgs As StartupEventArgs) As Boolean
            ImpostaCultura()
            ZenvozoIO.ImpostaDB()
            ApriDati()
            Dim avvia As Boolean = False
            Dim giorni As Integer = ZenvozoAttiv.VerifAttiv()
            ' CallMain runs only when the check lets the program start; it closes the licence dialog.
            ZenvozoAttiv.AvviaSoftware(giorni, Sub()
                                                   avvia = True
                                                   For Each f As FrmPW In Global.System.Windows.Forms.Application.OpenForms.OfType(Of FrmPW)().ToList()
                                                       f.Close()
                                                   Next
                                               End Sub)
            Return avvia AndAlso MyBase.OnStartup(eventArgs)
        End Function

        ''' <summary>
        ''' The program reads and writes numbers, dates and month names (table columns such as
        ''' thetaAGen) in Italian, on every thread (saves run in Task.Run).
        ''' </summary>
        Friend Shared Sub ImpostaCultura()
            Dim it As New Globalization.CultureInfo("it-IT")
            Globalization.CultureInfo.DefaultThreadCurrentCulture = it
            Globalization.CultureInfo.DefaultThreadCurrentUICulture = it
            Threading.Thread.CurrentThread.CurrentCulture = it
            Threading.Thread.CurrentThread.CurrentUICulture = it
        End Sub

        ''' <summary>After ImpostaDB: Leto's reference database and a new project.</summary>
        Friend Shared Sub ApriDati()
            ' Leto's reference database (efficiencies, emitters, regulation...) beside the program.
            modIO.connLeto = New OleDb.OleDbConnection(ZenvozoIO.StringaConn(ZenvozoIO.TipoConn.OleDb, ZenvozoIO.percorsoAppl & "\DATI\leto.mdb"))
            Try
                modIO.connLeto.Open()
            Catch ex As Exception
                MessageBox.Show("leto.mdb: " & ex.Message)
            End Try
            Prog = New ClsProgLeto
            ' A new project takes the standard primary-energy factors, as ApriFp and FrmFp do for a zero pair.
            For i = 0 To 10 : fPnr(i) = FpStd(i)(0) : fPr(i) = FpStd(i)(1) : Next
        End Sub

        Protected Overrides Sub OnCreateMainForm()
            MainForm = Global.Leto.FrmMainLeto
        End Sub

        Protected Overrides Sub OnShutdown()
            ZenvozoIO.ChiudiConnServer()
            MyBase.OnShutdown()
        End Sub

    End Class

End Namespace
