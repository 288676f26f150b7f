''' <summary>
''' About dialog that, after building its controls and passing itself to Prog.ColForm, shows the
''' version as Major.Minor.Build and the assembly description as last-update text; OK closes it.
''' </summary>
Public NotInheritable Class FrmAbout

    Private Sub BtnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub

	Public Sub New()
		InitializeComponent()
		Prog.ColForm(Me)

		lblVers.Text = String.Format("Versione {0}", My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build)

		lblData.Text = String.Format("Ultimo aggiornamento: {0}", My.Application.Info.Description.ToString)
	End Sub
End Class
