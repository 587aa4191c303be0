''' <summary>
''' Checks that the About box shows the application's version and that OK hides it.
''' </summary>
Public Class SobreTests

    <Fact>
    Public Sub MostraAVersãoDoPrograma()
        Dim frm As frmAbout = Ui.Abrir(Function(m) m.btnSobre, Function() Salários.My.MyProject.Forms.frmAbout)
        ' The version is read on the UI thread, like every other value taken from the program.
        Dim strVersão As String = Ui.Valor(Function() Salários.My.MyProject.Application.Info.Version.ToString)
        Assert.Contains(strVersão, Ui.Valor(Function() frm.lblVersão.Text))
        Ui.Correr(Sub() frm.btnOK.PerformClick())
        Assert.False(Ui.Valor(Function() frm.Visible))
    End Sub

End Class
