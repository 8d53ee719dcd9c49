' Issue 6: the printer commands, the full treatment and exit.
Public Class ComandosTests

    Private Const ESC As String = ChrW(27)

    <Fact>
    Public Sub PreparaImpressaoNaoEnviaNada()
        Using B As New Bancada()
            B.Form.bt_PreparaImpressao.PerformClick()
            Assert.Equal("Sucesso no envio do comando Prepara Impressão.", B.Mensagem())
            Assert.Empty(B.Papel())
        End Using
    End Sub

    <Fact>
    Public Sub AguardaAImpressaoDoQueFoiEnviado()
        Using B As New Bancada()
            B.Form.Opt_CupomSimples.Checked = True
            B.Form.bt_ImprimeCupom.PerformClick()
            B.Form.bt_AguardaImpressao.PerformClick()
            Assert.Equal("Impressão finalizada com Sucesso.", B.Mensagem())
            Assert.Empty(B.Mensagens)
        End Using
    End Sub

    <Fact>
    Public Sub AcionaAGuilhotina()
        Using B As New Bancada()
            B.Form.bt_AcionaGuilhotina.PerformClick()
            Assert.Equal(Bancada.Bytes(ESC & "w"), B.Papel(2))
            Assert.Equal("Sucesso no envio do comando para acionar a guilhotina.", B.Mensagem())
        End Using
    End Sub

    <Fact>
    Public Sub AbreAGaveta()
        Using B As New Bancada()
            B.Form.bt_AbreGaveta.PerformClick()
            Assert.Equal(Bancada.Bytes(ESC & "&0" & ChrW(12) & "0"), B.Papel(5))
            Assert.Equal("Sucesso no envio do Pulso p/ abrir gaveta.", B.Mensagem())
        End Using
    End Sub

    <Fact>
    Public Sub TratamentoCompletoImprimeNaOrdem()
        Using B = Bancada.ComRXCurto("0x20 0x40")
            B.Form.Opt_CupomSimples.Checked = True
            B.Form.Edit_NLinhas.Text = "2"
            B.Form.bt_TratamentoCompleto.PerformClick()
            Dim Pedido = New String(ControlChars.NullChar, 3)
            Assert.Equal(Bancada.Bytes(Pedido & Pedido & "Linha 1" & vbLf & "Linha 2" & vbLf & ESC & "w"), B.Papel(24))
            Assert.Equal({"Verificando se a impressora está Ok. Aguarde ...", "Preparando impressão. Aguarde ...",
                          "Enviando o cupom a ser impresso. Aguarde ...", "Imprimindo cupom ...",
                          "Aguardando a conclusão da impressão do Cupom...",
                          "Enviando o comando de corte de papel. Aguarde ...", "Cupom impresso com Sucesso."},
                         B.Historico.SkipWhile(Function(M) Not M.StartsWith("Verificando")).Where(Function(M) M <> ""))
        End Using
    End Sub

    <Fact>
    Public Sub TratamentoCompletoParaNumaFalhaDeStatus()
        Using B = Bancada.ComRXCurto("0x22 0x40")
            B.Form.Opt_CupomSimples.Checked = True
            B.Form.bt_TratamentoCompleto.PerformClick()
            Assert.Equal("A impressora está com algum problema. Verifique.", B.Mensagem())
            Assert.Equal(New Byte(5) {}, B.Papel(6))
        End Using
    End Sub

    <Fact>
    Public Sub SairFechaAJanelaEAPorta()
        Using B As New Bancada()
            B.Form.bt_Sair.PerformClick()
            Assert.True(B.Form.IsDisposed)
            Assert.False(Bancada.PortaAberta("USB000"))
        End Using
    End Sub

End Class
