' Issue 2: the program starts and opens the port in frm_Principal_Load.
Public Class InicioTests

    <Fact>
    Public Sub AoIniciarAbreAPortaUSBNaImpressora()
        Using B As New Bancada()
            Assert.True(B.Form.Opt_PortaUSB.Checked)
            Assert.False(B.Form.bt_AbrirPorta.Enabled)
            Assert.True(B.Form.bt_FecharPorta.Enabled)
            Assert.Empty(B.Mensagens)
        End Using
    End Sub

End Class
