' Issue 3: the port, timeout, LOG and device-status jobs.
Imports System.IO

Public Class PortaTests

    Private Shared Function Stty(ByVal B As Bancada) As String
        Dim P = Process.Start(New ProcessStartInfo("stty", "-F """ & B.Link & """ -a") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim Saida = P.StandardOutput.ReadToEnd()
        P.WaitForExit()
        Return Saida
    End Function

    ' A pty keeps 8 data bits and no parity whatever is asked: those two can't be seen on it.
    <Theory>
    <InlineData(0, 0, 0, 0, 0, 0, "COM1", "9600 -cstopb -crtscts -ixon")>
    <InlineData(2, 2, 1, 1, 1, 2, "COM3", "38400 cstopb -crtscts ixon ixoff")>
    <InlineData(7, 4, 2, 0, 0, 1, "COM8", "115200 -cstopb crtscts -ixon")>
    Public Sub AbrePortaSerialComAsConfiguracoesDosCombos(ByVal Porta As Integer, ByVal Velocidade As Integer, ByVal Paridade As Integer,
                                                          ByVal Bits As Integer, ByVal Parada As Integer, ByVal Fluxo As Integer,
                                                          ByVal Nome As String, ByVal Esperado As String)
        ' The form opens the USB port at start and disables bt_AbrirPorta while a port is open, so
        ' the port is closed first; PerformClick does nothing on a disabled button, and without
        ' the close the serial settings would never be applied.
        Using B As New Bancada()
            B.Form.bt_FecharPorta.PerformClick()
            B.Form.Opt_PortaSerial.Checked = True
            B.Form.cmb_PortaSerial.SelectedIndex = Porta
            B.Form.cmb_Velocidade.SelectedIndex = Velocidade
            B.Form.cmb_Paridade.SelectedIndex = Paridade
            B.Form.cmb_BitDados.SelectedIndex = Bits
            B.Form.cmb_BitParada.SelectedIndex = Parada
            B.Form.cmb_ControlFluxo.SelectedIndex = Fluxo
            B.Form.bt_AbrirPorta.PerformClick()

            ' Each row picks a combo index and Nome is the port name shown for it: index 0 gives
            ' COM1, 2 gives COM3 and 7 gives COM8.
            Assert.Equal("A Porta de comunicação [" & Nome & "] está aberta.", B.Mensagem())
            ' After opening, the port combos are locked, so the settings can't drift from the port
            ' that is actually open.
            Assert.True(Bancada.PortaAberta(Nome))
            Assert.False(B.Form.cmb_Velocidade.Enabled)
            Assert.False(B.Form.bt_AbrirPorta.Enabled)
            Assert.True(B.Form.bt_FecharPorta.Enabled)
            ' The stty output is split on spaces, semicolons and newlines, so "speed 38400 baud;"
            ' gives the item "38400". Assert.Contains then needs an exact item, so "ixon" does not
            ' match "-ixon" and each expected flag is checked with its sign.
            Dim Modo = Stty(B).Split({" "c, ";"c, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
            For Each Item In Esperado.Split(" "c)
                Assert.Contains(Item, Modo)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub AbrePortaParalela()
        ' The parallel combo is 0-based, so index 1 opens LPT2.
        Using B As New Bancada()
            B.Form.bt_FecharPorta.PerformClick()
            B.Form.Opt_PortaParalela.Checked = True
            B.Form.cmb_PortaParalela.SelectedIndex = 1
            B.Form.bt_AbrirPorta.PerformClick()

            Assert.Equal("A Porta de comunicação [LPT2] está aberta.", B.Mensagem())
            Assert.True(Bancada.PortaAberta("LPT2"))
            Assert.False(B.Form.cmb_PortaParalela.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub PortaSemDispositivoMostraAFalha()
        ' The environment variable points COM2 at a path in the test folder that does not exist,
        ' so opening it must fail.
        Using B As New Bancada()
            B.Form.bt_FecharPorta.PerformClick()
            Environment.SetEnvironmentVariable("MEGENCOM32_COM2", Path.Combine(B.Pasta, "nada"))
            B.Form.Opt_PortaSerial.Checked = True
            B.Form.cmb_PortaSerial.SelectedIndex = 1
            B.Form.bt_AbrirPorta.PerformClick()

            ' The failure is shown as a single message line, with the return code padded to two
            ' places as " 2". bt_AbrirPorta stays enabled, so the user can try again.
            Assert.Equal({"FALHA: Função: [AbrirPorta()] - Porta: [COM2] - Retorno: [ 2]"}, B.Mensagens)
            Assert.Equal("Não foi possivel abrir a Porta de comunicação [COM2]", B.Mensagem())
            Assert.True(B.Form.bt_AbrirPorta.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub FechaAPortaEReabre()
        ' USB000 is the port opened at start, so closing and reopening it needs no setup.
        Using B As New Bancada()
            B.Form.bt_FecharPorta.PerformClick()
            Assert.Equal("A Porta de comunicação [USB000] está fechada.", B.Mensagem())
            Assert.False(Bancada.PortaAberta("USB000"))
            Assert.True(B.Form.bt_AbrirPorta.Enabled)
            Assert.False(B.Form.bt_FecharPorta.Enabled)

            B.Form.bt_AbrirPorta.PerformClick()
            Assert.Equal("A Porta de comunicação [USB000] está aberta.", B.Mensagem())
            Assert.True(Bancada.PortaAberta("USB000"))
        End Using
    End Sub

    <Fact>
    Public Sub FecharAJanelaFechaAPorta()
        ' Closing the window alone has to close the port: the assertion checks the port state
        ' right after Close.
        Using B As New Bancada()
            Assert.True(Bancada.PortaAberta("USB000"))
            B.Form.Close()
            Assert.False(Bancada.PortaAberta("USB000"))
        End Using
    End Sub

    ''' <summary>
    ''' Times one read of a single byte into a one-NUL buffer on USB000. The test relies on that
    ''' read taking about as long as the configured RX timeout.
    ''' </summary>
    Private Shared Function TempoDeLeitura() As Long
        Dim Lidos As Integer
        Dim Relogio = Stopwatch.StartNew()
        MEGENCOM32_LeroDispositivo("USB000", New String(ControlChars.NullChar, 1), 1, Lidos)
        Return Relogio.ElapsedMilliseconds
    End Function

    <Fact>
    Public Sub ConfiguraOsTimeoutsEALeituraEsperaONovoRX()
        Using B As New Bancada()
            B.Form.txt_TimeoutRX.Text = "200"
            B.Form.bt_ConfiguraTimeoutRXTX.PerformClick()
            Assert.Equal("Sucesso ao configurar TimeOut de RX e TX.", B.Mensagem())
            Dim Curto = TempoDeLeitura()

            B.Form.txt_TimeoutRX.Text = "800"
            B.Form.txt_TimeoutTX.Text = "40000"
            B.Form.bt_ConfiguraTimeoutRXTX.PerformClick()
            Assert.Equal("Sucesso ao configurar TimeOut de RX e TX.", B.Mensagem())
            Dim Longo = TempoDeLeitura()
            ' The RX timeout goes from 200 to 800, so the read time should grow about 4 times; the
            ' 3 to 5 range absorbs call overhead. TX also changes here, but only the read is
            ' timed.
            Assert.InRange(Longo / Curto, 3.0, 5.0)
        End Using
    End Sub

    ''' <summary>
    ''' A missing log file reads as "", so "no log was written" and "an empty log" compare equal.
    ''' </summary>
    Private Shared Function Log(ByVal B As Bancada) As String
        Return If(File.Exists(B.ArquivoLog), File.ReadAllText(B.ArquivoLog), "")
    End Function

    <Fact>
    Public Sub AtivaOLOGDaCamadaEscolhida()
        Using B As New Bancada()
            ' The log is turned on for the serial layer while the open port is USB. The guillotine
            ' command then must leave no log text, which shows that only the chosen layer logs.
            B.Form.cmb_CamadaLOG.SelectedIndex = CAMADA_SERIAL
            B.Form.cmb_NivelDepuracaoLOG.SelectedIndex = MECAF_NIVELMSG_MAXIMO
            B.Form.bt_AtivarLOG.PerformClick()
            B.Form.bt_AcionaGuilhotina.PerformClick()
            Assert.Equal("", Log(B))
            B.Form.bt_DesativarLOG.PerformClick()

            B.Form.cmb_CamadaLOG.SelectedIndex = CAMADA_USB
            B.Form.cmb_NivelDepuracaoLOG.SelectedIndex = MECAF_NIVELMSG_AVANCADO
            B.Form.bt_AtivarLOG.PerformClick()
            Assert.Equal("Sucesso ao ativar a gravação de Log.", B.Mensagem())
            Assert.False(B.Form.cmb_CamadaLOG.Enabled)
            Assert.False(B.Form.bt_AtivarLOG.Enabled)
            Assert.True(B.Form.bt_DesativarLOG.Enabled)
            B.Form.bt_AcionaGuilhotina.PerformClick()
            ' With the USB layer chosen, the guillotine write shows up in the log line with port,
            ' byte count, return code and the bytes sent in hex.
            Assert.Contains("EscrevernoDispositivo porta=USB000 bytes=2 retorno=0 1B 77", Log(B))
            B.Form.bt_DesativarLOG.PerformClick()
        End Using
    End Sub

    <Fact>
    Public Sub DesativaOLOG()
        Using B As New Bancada()
            B.Form.bt_AtivarLOG.PerformClick()
            B.Form.bt_DesativarLOG.PerformClick()
            Assert.Equal("Sucesso ao desativar a gravação de Log.", B.Mensagem())
            Assert.True(B.Form.bt_AtivarLOG.Enabled)
            Assert.False(B.Form.bt_DesativarLOG.Enabled)
            ' The log may already hold text from turning it on and off, so the test compares
            ' against a snapshot rather than against "".
            Dim Antes = Log(B)
            B.Form.bt_AcionaGuilhotina.PerformClick()
            Assert.Equal(Antes, Log(B))
        End Using
    End Sub

    <Fact>
    Public Sub StatusDoDispositivoSegueOsBitsDaInterface()
        ' On USB the status byte 0 means online, no error and not busy. On the parallel port the
        ' same request shows offline with an error, and the paper box stays clear.
        Using B As New Bancada()
            B.Form.bt_StatusDoDispositivo.PerformClick()
            Assert.Equal("Sucesso no envio e recepção da resposta do Status.", B.Mensagem())
            Assert.Equal("0", B.Form.lbl_StatusDoDispositivo.Text)
            Assert.True(B.Form.chk_OnLine.Checked)
            Assert.False(B.Form.chk_ComErro.Checked)
            Assert.False(B.Form.chk_Busy.Checked)

            B.Form.bt_FecharPorta.PerformClick()
            B.Form.Opt_PortaParalela.Checked = True
            ' No parallel port is chosen here, so the combo's current selection is opened.
            B.Form.bt_AbrirPorta.PerformClick()
            B.Form.bt_StatusDoDispositivo.PerformClick()
            Assert.False(B.Form.chk_OnLine.Checked)
            Assert.True(B.Form.chk_ComErro.Checked)
            Assert.False(B.Form.chk_SemPapel.Checked)
        End Using
    End Sub

    <Fact>
    Public Sub ComAPortaFechadaOsBotoesSoAvisam()
        Using B As New Bancada()
            B.Form.bt_FecharPorta.PerformClick()
            Dim F = B.Form
            ' These buttons all warn with "Comunicação" capitalized. The status button checked
            ' below uses a lowercase "comunicação" text, so it is tested apart.
            For Each Botao In {F.bt_ConfiguraTimeoutRXTX, F.bt_AtivarLOG, F.bt_SolicitaStatusPapel, F.bt_SolicitaStatusGenerico,
                               F.bt_VerificaStatus, F.bt_TratamentoCompleto, F.bt_PreparaImpressao, F.bt_ImprimeCupom,
                               F.bt_AguardaImpressao, F.bt_AcionaGuilhotina, F.bt_AbreGaveta}
                ' The message box is cleared before each click so that a warning left over from
                ' the last button can't pass the check.
                F.TXT_Mensagem.Text = ""
                Botao.PerformClick()
                Assert.Equal("A Porta de Comunicação está fechada. Verifique.", B.Mensagem())
            Next
            F.bt_StatusDoDispositivo.PerformClick()
            Assert.Equal("A Porta de comunicação está fechada. Verifique.", B.Mensagem())
            ' The closed-port path must leave the status label empty, and nothing is logged or
            ' printed.
            Assert.Equal("", F.lbl_StatusDoDispositivo.Text)
            Assert.True(F.bt_AtivarLOG.Enabled)
            Assert.Empty(B.Mensagens)
            Assert.Empty(B.Papel())
        End Using
    End Sub

    <Fact>
    Public Sub OStandInRecusaUmaPortaQueNaoEstaAberta()
        ' Calls the library directly on COM5, which was never opened. Each port call must return
        ' 9, and AtivarLOG with layer 5 must return a nonzero code.
        Dim Numero As Integer
        Dim Status As Byte
        Assert.Equal(9, MEGENCOM32_FecharDispositivo("COM5"))
        Assert.Equal(9, MEGENCOM32_ConfigurarTimeoutsRXTX("COM5", 100, 100))
        Assert.Equal(9, MEGENCOM32_EscrevernoDispositivo("COM5", "x", 1, Numero))
        Assert.Equal(9, MEGENCOM32_LeroDispositivo("COM5", " ", 1, Numero))
        Assert.Equal(9, MEGENCOM32_StatusDoDispositivo("COM5", Status))
        Assert.Equal(9, MEGENCOM32_PreparaImpressao("COM5"))
        Assert.Equal(9, MEGENCOM32_AguardaImpressao("COM5", 100))
        Assert.NotEqual(0, MEGENCOM32_AtivarLOG(5, 0))
    End Sub

End Class
