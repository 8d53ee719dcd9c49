Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class frm_Principal
	Inherits System.Windows.Forms.Form
	
    ' Conjunto de atributos de impressão para a DEMONSTRAÇÃO !!!!!!
    Private Sub EscolheAtributos()

        ' Each style is set both ways from its box on every call, so the font always mirrors the
        ' three boxes rather than toggling. The VB6 font helpers return a font, which is assigned
        ' back to TXT_Impressao.
        If Chk_Negrito.CheckState = System.Windows.Forms.CheckState.Checked Then
            TXT_Impressao.Font = VB6.FontChangeBold(TXT_Impressao.Font, True)
        Else
            TXT_Impressao.Font = VB6.FontChangeBold(TXT_Impressao.Font, False)
        End If
        If Chk_Italico.CheckState = System.Windows.Forms.CheckState.Checked Then
            TXT_Impressao.Font = VB6.FontChangeItalic(TXT_Impressao.Font, True)
        Else
            TXT_Impressao.Font = VB6.FontChangeItalic(TXT_Impressao.Font, False)
        End If
        If Chk_Sublinhado.CheckState = System.Windows.Forms.CheckState.Checked Then
            TXT_Impressao.Font = VB6.FontChangeUnderline(TXT_Impressao.Font, True)
        Else
            TXT_Impressao.Font = VB6.FontChangeUnderline(TXT_Impressao.Font, False)
        End If

        ' The two boxes pick only the typeface. Both checked gives Franklin Gothic Demi, only
        ' Expandido gives Tahoma, and only Condensado gives Impact. Anything else, including an
        ' indeterminate box, gives MS Sans Serif. For example, Condensado unchecked with Expandido
        ' checked fails the first test and matches the second, so Tahoma.
        If Chk_Condensado.CheckState = System.Windows.Forms.CheckState.Checked And Chk_Expandido.CheckState = System.Windows.Forms.CheckState.Checked Then
            TXT_Impressao.Font = VB6.FontChangeName(TXT_Impressao.Font, "Franklin Gothic Demi")
        ElseIf Chk_Condensado.CheckState = System.Windows.Forms.CheckState.Unchecked And Chk_Expandido.CheckState = System.Windows.Forms.CheckState.Checked Then
            TXT_Impressao.Font = VB6.FontChangeName(TXT_Impressao.Font, "Tahoma")
        ElseIf Chk_Condensado.CheckState = System.Windows.Forms.CheckState.Checked And Chk_Expandido.CheckState = System.Windows.Forms.CheckState.Unchecked Then
            TXT_Impressao.Font = VB6.FontChangeName(TXT_Impressao.Font, "Impact")
        Else
            TXT_Impressao.Font = VB6.FontChangeName(TXT_Impressao.Font, "MS Sans Serif")
        End If

        ' Unchecking a box here raises that box's CheckStateChanged handler, which calls this
        ' method again while Chk_TodosAtributos is still checked. The font therefore ends up
        ' recomputed with every style box cleared. The text is locked because the demonstration
        ' prints fixed lines.
        If Chk_TodosAtributos.CheckState = System.Windows.Forms.CheckState.Checked Then
            Chk_Negrito.Enabled = False
            Chk_Negrito.CheckState = System.Windows.Forms.CheckState.Unchecked

            Chk_Italico.Enabled = False
            Chk_Italico.CheckState = System.Windows.Forms.CheckState.Unchecked

            Chk_Sublinhado.Enabled = False
            Chk_Sublinhado.CheckState = System.Windows.Forms.CheckState.Unchecked

            Chk_Expandido.Enabled = False
            Chk_Expandido.CheckState = System.Windows.Forms.CheckState.Unchecked

            Chk_Condensado.Enabled = False
            Chk_Condensado.CheckState = System.Windows.Forms.CheckState.Unchecked

            TXT_Impressao.ReadOnly = True
            TXT_Impressao.Text = "DEMONSTRACAO DE ATRIBUTOS"

        Else
            ' This branch runs on any box change while Chk_TodosAtributos is unchecked, so each
            ' change replaces whatever was typed with the sample text.
            Chk_Negrito.Enabled = True
            Chk_Italico.Enabled = True
            Chk_Sublinhado.Enabled = True
            Chk_Expandido.Enabled = True
            Chk_Condensado.Enabled = True
            TXT_Impressao.ReadOnly = False
            TXT_Impressao.Text = "TEXTO DE EXEMPLO"
        End If

    End Sub


    ' Evento nas opções de impressão: DeArquivo/CupomComAtributos/CupomSimples
    Private Sub Opt_ImprimirDeArquivo_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Opt_ImprimirDeArquivo.CheckedChanged

        ' Events raised while IsInitializing is True are ignored.
        If IsInitializing Then Exit Sub
        ' A radio button raises CheckedChanged both when it is cleared and when it is selected.
        ' The Checked test makes only the newly selected option act.
        If eventSender.Checked Then
            ' Disabling everything first leaves the previous mode's boxes disabled and unchecked.
            ' Only the new mode's controls are then re-enabled.
            DesabilitaItemImpressao()
            HabilitaItemImpressao()
        End If
    End Sub

    ' Evento para seleção da PORTA SERIAL
    Private Sub Opt_PortaSerial_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Opt_PortaSerial.CheckedChanged
        If IsInitializing Then Exit Sub
        If eventSender.Checked Then
            DesabilitaBotoesPortaComunicacaoParalela()
            DesabilitaBotoesPortaComunicacaoUSB()
            ' Both the Desabilita and the Habilita helpers set bt_AbrirPorta and bt_FecharPorta.
            ' The Habilita call comes last, so it wins, leaving Abrir enabled and Fechar disabled
            ' for the chosen interface.
            HabilitaBotoesPortaComunicacaoSerial()
        End If
    End Sub

    ' Evento para seleção da PORTA PARALELA
    Private Sub Opt_PortaParalela_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Opt_PortaParalela.CheckedChanged
        If IsInitializing Then Exit Sub
        If eventSender.Checked Then
            DesabilitaBotoesPortaComunicacaoSerial()
            DesabilitaBotoesPortaComunicacaoUSB()
            ' Same order as the serial handler: the other two interfaces are locked first, then
            ' the parallel controls and bt_AbrirPorta are enabled last.
            HabilitaBotoesPortaComunicacaoParalela()
        End If
    End Sub

    'Envento para seleção da PORTA USB
    Private Sub Opt_PortaUSB_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Opt_PortaUSB.CheckedChanged
        If IsInitializing Then Exit Sub
        If eventSender.Checked Then
            DesabilitaBotoesPortaComunicacaoParalela()
            DesabilitaBotoesPortaComunicacaoSerial()
            ' USB has no settings of its own, so enabling it only restores bt_AbrirPorta after the
            ' serial and parallel controls are disabled.
            HabilitaBotoesPortaComunicacaoUSB()
        End If
    End Sub

    Private Sub Opt_CupomComAtributos_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Opt_CupomComAtributos.CheckedChanged

        ' Same reset-then-enable pattern as the file option, so switching modes clears the
        ' attribute and barcode boxes.
        If IsInitializing Then Exit Sub
        If eventSender.Checked Then
            DesabilitaItemImpressao()
            HabilitaItemImpressao()
        End If
    End Sub

    Private Sub Opt_CupomSimples_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Opt_CupomSimples.CheckedChanged

        If IsInitializing Then Exit Sub
        If eventSender.Checked Then
            DesabilitaItemImpressao()
            HabilitaItemImpressao()
        End If
    End Sub

    ' Exibir Códigos de Barras
    Private Sub Opt_CodigoDeBarras_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Opt_CodigoDeBarras.CheckedChanged

        If IsInitializing Then Exit Sub
        If eventSender.Checked Then
            DesabilitaItemImpressao()
            HabilitaItemImpressao()
        End If
    End Sub

    Private Sub Opt_CodBarrasQRCode_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Opt_CodBarrasQRCode.CheckedChanged

        ' For this mode HabilitaItemImpressao loads StrQRCode_Dados into TXT_Impressao.
        If IsInitializing Then Exit Sub
        If eventSender.Checked Then
            DesabilitaItemImpressao()
            HabilitaItemImpressao()
        End If
    End Sub

    ' Códigos de Barras 
    Private Sub Opt_CodBarras2de5_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Opt_CodBarras2de5.CheckedChanged
        If IsInitializing Then Exit Sub
        If eventSender.Checked Then
            ' Sample data is loaded only when the option becomes checked, so later edits to the
            ' text are kept until another symbology is chosen.
            TXT_Impressao.Text = "1234567890"
        End If
    End Sub

    Private Sub Opt_CodBarrasCode39_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Opt_CodBarrasCode39.CheckedChanged
        If IsInitializing Then Exit Sub
        If eventSender.Checked Then
            ' Code 39 accepts letters, so this sample mixes ten digits with two capitals.
            TXT_Impressao.Text = "1234567890AB"
        End If
    End Sub

    Private Sub Opt_CodBarrasEAN8_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Opt_CodBarrasEAN8.CheckedChanged
        If IsInitializing Then Exit Sub
        If eventSender.Checked Then
            ' Seven digits, the data part of an EAN-8 symbol without its check digit. For EAN the
            ' command sends no length byte, so the printer takes the length from the symbology.
            TXT_Impressao.Text = "1234567"
        End If
    End Sub

    Private Sub Opt_CodBarrasEAN13_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Opt_CodBarrasEAN13.CheckedChanged
        If IsInitializing Then Exit Sub
        If eventSender.Checked Then
            ' Twelve digits, the data part of an EAN-13 symbol without its check digit.
            TXT_Impressao.Text = "123456789012"
        End If
    End Sub

    Private Sub Opt_CodBarrasCode128_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Opt_CodBarrasCode128.CheckedChanged
        If IsInitializing Then Exit Sub
        If eventSender.Checked Then
            ' Same twelve digits as the EAN-13 sample, but Code 128 is sent with an explicit
            ' length byte.
            TXT_Impressao.Text = "123456789012"
        End If
    End Sub

    ' Atributos para a Demonstração!!!!!!!!!!!!!!
    Private Sub Chk_Negrito_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Chk_Negrito.CheckStateChanged
        If IsInitializing Then Exit Sub
        ' EscolheAtributos reads every box itself, so every attribute handler can call it without
        ' knowing which box changed.
        EscolheAtributos()

    End Sub

    Private Sub Chk_Italico_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Chk_Italico.CheckStateChanged
        If IsInitializing Then Exit Sub
        EscolheAtributos()

    End Sub

    Private Sub Chk_Sublinhado_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Chk_Sublinhado.CheckStateChanged
        If IsInitializing Then Exit Sub
        EscolheAtributos()

    End Sub

    Private Sub Chk_Expandido_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Chk_Expandido.CheckStateChanged
        If IsInitializing Then Exit Sub
        EscolheAtributos()

    End Sub

    Private Sub Chk_Condensado_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Chk_Condensado.CheckStateChanged
        If IsInitializing Then Exit Sub
        EscolheAtributos()

    End Sub

    Private Sub Chk_TodosAtributos_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Chk_TodosAtributos.CheckStateChanged
        If IsInitializing Then Exit Sub
        ' Checking this box locks and clears the other five, and unchecking it restores them, both
        ' inside EscolheAtributos.
        EscolheAtributos()

    End Sub


    Private Sub bt_AbrirPorta_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles bt_AbrirPorta.Click
        ' The action buttons stay disabled while the port is opened, so they cannot be clicked
        ' during the attempt.
        Call DesabilitaBotoes()

        Call AbrirPorta()

        ' Success is read from the boPortaAberta flag after AbrirPorta returns, not from its
        ' return value.
        If boPortaAberta = True Then
            ExibeMsgConclusao("A Porta de comunicação [" & PortaComunicacao & "] está aberta.")

            ' Port settings are locked only after a successful open, so a failed attempt lets the
            ' user change them and retry.
            Call DesabilitaBotoesPortaComunicacao()

        Else
            ExibeMsgErro("Não foi possivel abrir a Porta de comunicação [" & PortaComunicacao & "]")

        End If

        ' Runs on both outcomes, so a failed open never leaves the action buttons disabled.
        Call HabilitaBotoes()
    End Sub

    Private Sub bt_FecharPorta_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles bt_FecharPorta.Click
        Call DesabilitaBotoes()

        ' A False from FecharPorta only changes the message shown.
        If FecharPorta() = False Then
            ExibeMsgErro("Falha na função: [FecharPorta]")

        Else
            ExibeMsgConclusao("A Porta de comunicação [" & PortaComunicacao & "] está fechada.")

        End If

        Call HabilitaBotoes()
        ' The port settings and bt_AbrirPorta are unlocked even when FecharPorta failed.
        Call HabilitaBotoesPortaComunicacao()
    End Sub
 

    ' Fechar formulário
    Private Sub bt_Sair_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles bt_Sair.Click
        ' Closing raises FormClosed, which calls FecharPorta when boPortaAberta is still True.
        Me.Close()
    End Sub

    ' Abre Gaveta
    Private Sub bt_AbreGaveta_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles bt_AbreGaveta.Click

        ' Every device handler below follows the same order. It checks boPortaAberta, disables the
        ' action buttons, shows a wait message, makes one call, then re-enables the buttons. The
        ' ExibeMsg helpers call DoEvents, so disabling first keeps those buttons from being
        ' clicked again while the call runs.
        If boPortaAberta = False Then
            Call ExibeMsgErro("A Porta de Comunicação está fechada. Verifique.")
        Else
            Call DesabilitaBotoes()

            Call ExibeMsgAguarde("Enviando Pulso p/ abrir gaveta. Aguarde ...")
            If PulsoDeGaveta() = True Then
                Call ExibeMsgConclusao("Sucesso no envio do Pulso p/ abrir gaveta.")
            Else
                Call ExibeMsgErro("Ocorreu algum erro durante o envio do Pulso p/ abrir gaveta.. Verifique.")
            End If

            Call HabilitaBotoes()
        End If
    End Sub


    ' Configura o TimeOut de RX e TX
    Private Sub bt_ConfiguraTimeoutRXTX_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles bt_ConfiguraTimeoutRXTX.Click

        If boPortaAberta = False Then
            Call ExibeMsgErro("A Porta de Comunicação está fechada. Verifique.")
        Else
            Call DesabilitaBotoes()

            Call ExibeMsgAguarde("Configurando TimeOut de RX e TX. Aguarde ...")
            ' VB.Val reads only the leading number, so "250ms" becomes 250 and empty or
            ' non-numeric text becomes 0.
            If ConfigurarTimeoutRXTX(VB.Val(txt_TimeoutRX.Text), VB.Val(txt_TimeoutTX.Text)) = True Then
                Call ExibeMsgConclusao("Sucesso ao configurar TimeOut de RX e TX.")
            Else
                ' Failure here shows a modal MsgBox instead of ExibeMsgErro, so TXT_Mensagem keeps
                ' the wait text until the next message.
                MsgBox("Falha ao configurar TimeOut de RX e TX. Verifique.")
            End If

            Call HabilitaBotoes()
        End If

    End Sub

    ' Solicita Status do equipamento
    Private Sub bt_SolicitaStatusPapel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles bt_SolicitaStatusPapel.Click

        If boPortaAberta = False Then
            Call ExibeMsgErro("A Porta de Comunicação está fechada. Verifique.")
        Else
            Call DesabilitaBotoes()

            Call ExibeMsgAguarde("Enviando a solicitação de Status do tipo papel. Aguarde ...")
            ' The paper status request and its reply are both handled inside
            ' EnviaTrata_StatusTipoPapel. Only its Boolean is used here.
            If EnviaTrata_StatusTipoPapel() = True Then
                Call ExibeMsgConclusao("Sucesso na solicitação e recepção da resposta do Status do tipo papel.")
            Else
                Call ExibeMsgErro("Ocorreu algum erro durante a solicitação de Status do tipo papel. Verifique.")
            End If

            Call HabilitaBotoes()
        End If
    End Sub

    ' Solicita Status Genérico do equipamento
    Private Sub bt_SolicitaStatusGenerico_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles bt_SolicitaStatusGenerico.Click

        If boPortaAberta = False Then
            Call ExibeMsgErro("A Porta de Comunicação está fechada. Verifique.")
        Else
            Call DesabilitaBotoes()

            Call ExibeMsgAguarde("Enviando a solicitação de Status do tipo generico. Aguarde ...")
            ' As above, but for the generic status query.
            If EnviaTrata_StatusTipoGenerico() = True Then
                Call ExibeMsgConclusao("Sucesso na solicitação e recepção da resposta do Status do tipo generico.")
            Else
                Call ExibeMsgErro("Ocorreu algum erro durante a solicitação de Status do tipo generico. Verifique.")
            End If

            Call HabilitaBotoes()
        End If
    End Sub

    ' Verifica se esta tudo no estado normal. Antes de imprimir
    Private Sub bt_VerificaStatus_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles bt_VerificaStatus.Click
        If boPortaAberta = False Then
            Call ExibeMsgErro("A Porta de Comunicação está fechada. Verifique.")
        Else
            Call DesabilitaBotoes()

            Call ExibeMsgAguarde("Enviando a solicitação de status. Aguarde ...")
            ' VerificaTodosStatus is the same check that the full sequence runs first before
            ' printing.
            If VerificaTodosStatus() = True Then
                Call ExibeMsgConclusao("Sucesso na solicitação e recepção da resposta do Status.")
            Else
                Call ExibeMsgErro("Ocorreu algum erro durante a solicitação de Status. Verifique.")
            End If

            Call HabilitaBotoes()
        End If

    End Sub

    ' Enviar mensagem de preparação do equipamento antes da Impressão
    Private Sub bt_PreparaImpressao_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles bt_PreparaImpressao.Click

        If boPortaAberta = False Then
            Call ExibeMsgErro("A Porta de Comunicação está fechada. Verifique.")
        Else
            Call DesabilitaBotoes()

            Call ExibeMsgAguarde("Preparando para Imprimir Aguarde ...")
            ' Standalone step. The full sequence calls PreparaImpressao between the status check
            ' and sending the receipt.
            If PreparaImpressao() = True Then
                Call ExibeMsgConclusao("Sucesso no envio do comando Prepara Impressão.")
            Else
                Call ExibeMsgErro("Ocorreu algum erro durante o envio do comando Prepara Impressão. Verifique.")
            End If

            Call HabilitaBotoes()
        End If

    End Sub

    ' Envia dados p/ Impressão
    Private Sub bt_AguardaImpressao_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles bt_AguardaImpressao.Click

    If boPortaAberta = False Then
        Call ExibeMsgErro("A Porta de Comunicação está fechada. Verifique.")
    Else
            Call DesabilitaBotoes()

            Call ExibeMsgAguarde("Aguarde enquanto cupom é impresso ...")
            ' Only waits for a print already sent. It does not send the receipt itself.
            If AguardaImpressao() = True Then
                Call ExibeMsgConclusao("Impressão finalizada com Sucesso.")
            Else
                Call ExibeMsgErro("Ocorreu algum erro durante Aguardar Impressão.. Verifique.")
            End If

            Call HabilitaBotoes()
    End If

End Sub

    ' Enviando comando para corte de papel
    Private Sub bt_AcionaGuilhotina_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles bt_AcionaGuilhotina.Click

        If boPortaAberta = False Then
            Call ExibeMsgErro("A Porta de Comunicação está fechada. Verifique.")
        Else
            Call DesabilitaBotoes()

            Call ExibeMsgAguarde("Enviando o comando para acionar a guilhotina. Aguarde ...")
            ' Sends only the cut command. Nothing checks that a receipt was printed first.
            If Corta_Papel() = True Then
                Call ExibeMsgConclusao("Sucesso no envio do comando para acionar a guilhotina.")
            Else
                Call ExibeMsgErro("Ocorreu algum erro durante o envio do comando para acionar a guilhotina.. Verifique.")
            End If

            Call HabilitaBotoes()
        End If


    End Sub


    Private Sub bt_TratamentoCompleto_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles bt_TratamentoCompleto.Click

        ' Runs the full receipt sequence: status check, prepare, send, wait, cut. Each step runs
        ' only if the one before it succeeded.
        If boPortaAberta = False Then
            Call ExibeMsgErro("A Porta de Comunicação está fechada. Verifique.")

        Else
            Call DesabilitaBotoes()

            Call ExibeMsgAguarde("Verificando se a impressora está Ok. Aguarde ...")
            If VerificaTodosStatus() = False Then
                Call ExibeMsgErro("A impressora está com algum problema. Verifique.")
                ' Every early exit must re-enable the buttons itself, because Exit Sub skips the
                ' HabilitaBotoes at the end.
                Call HabilitaBotoes()

                Exit Sub
            End If

            Call ExibeMsgAguarde("Preparando impressão. Aguarde ...")
            If PreparaImpressao() = False Then
                Call ExibeMsgErro("Ocorreu algum problema ao Preparar a impressão. Verifique.")
                Call HabilitaBotoes()

                Exit Sub
            End If

            Call ExibeMsgAguarde("Enviando o cupom a ser impresso. Aguarde ...")
            ' Imprime_Cupom builds the bytes from whichever print mode is selected.
            If Imprime_Cupom() = False Then
                Call ExibeMsgErro("Ocorreu algum problema ao enviar o cupom. Verifique.")
                Call HabilitaBotoes()

                Exit Sub
            End If

            ' The action style (black on yellow) marks the step where the printer is physically
            ' printing.
            Call ExibeMsgAcao("Imprimindo cupom ...")
            If AguardaImpressao() = False Then
                Call ExibeMsgErro("Ocorreu algum problema ao imprimir o cupom. Verifique.")
                Call HabilitaBotoes()

                Exit Sub
            End If

            Call ExibeMsgAguarde("Enviando o comando de corte de papel. Aguarde ...")
            ' The paper is cut only after AguardaImpressao reports that printing finished.
            If Corta_Papel() = False Then
                Call ExibeMsgErro("Ocorreu algum problema ao enviar o comando de corte de papel. Verifique.")
                Call HabilitaBotoes()

                Exit Sub
            End If

            Call ExibeMsgConclusao("Cupom impresso com Sucesso.")
            Call HabilitaBotoes()

        End If

    End Sub

    ' Ativando o LOG de rastro
    Private Sub bt_AtivarLOG_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles bt_AtivarLOG.Click

        If boPortaAberta = False Then
            Call ExibeMsgErro("A Porta de Comunicação está fechada. Verifique.")
        Else
            Call DesabilitaBotoes()

            Call ExibeMsgAguarde("Ativando a gravação de Log. Aguarde ...")
            ' The combo indexes are passed as the values themselves. Load sets them to
            ' CAMADA_TODAS and MECAF_NIVELMSG_MAXIMO. With nothing selected, CShort passes -1.
            If AtivarLOG(CShort(cmb_CamadaLOG.SelectedIndex), CShort(cmb_NivelDepuracaoLOG.SelectedIndex)) = True Then
                Call ExibeMsgConclusao("Sucesso ao ativar a gravação de Log.")
                ' Locking the combos means DesativarLOG later receives the same layer index that
                ' activation used.
                Call DesabilitaBotoesLOG()
            Else
                Call ExibeMsgErro("Ocorreu algum erro ao ativar a gravação de Log. Verifique.")
            End If

            Call HabilitaBotoes()
        End If

    End Sub

    ' Desativando o LOG de rastro
    Private Sub bt_DesativarLOG_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles bt_DesativarLOG.Click

        If boPortaAberta = False Then
            Call ExibeMsgErro("A Porta de Comunicação está fechada. Verifique.")
        Else
            Call DesabilitaBotoes()

            Call ExibeMsgAguarde("Desativando a gravação de Log. Aguarde ...")
            ' Only the layer is needed to stop logging.
            If DesativarLOG(CShort(cmb_CamadaLOG.SelectedIndex)) = True Then
                Call ExibeMsgConclusao("Sucesso ao desativar a gravação de Log.")
                ' The combos and bt_AtivarLOG are unlocked only after a successful deactivation.
                Call HabilitaBotoesLOG()
            Else
                Call ExibeMsgErro("Ocorreu algum erro ao desativar a gravação de Log. Verifique.")
            End If

            Call HabilitaBotoes()
        End If

    End Sub

    ' Solicitando o Status do equipamento (opção View )
    Private Sub bt_StatusDoDispositivo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles bt_StatusDoDispositivo.Click

        If boPortaAberta = False Then
            Call ExibeMsgErro("A Porta de comunicação está fechada. Verifique.")
        Else
            Call DesabilitaBotoes()

            Call ExibeMsgAguarde("Enviando a solicitação de status. Aguarde ...")
            ' Unlike the other status buttons, this one calls StatusDoDispositivo.
            If StatusDoDispositivo() = True Then
                Call ExibeMsgConclusao("Sucesso no envio e recepção da resposta do Status.")
            Else
                Call ExibeMsgErro("Ocorreu algum erro durante a solicitação de Status. Verifique.")
            End If

            Call HabilitaBotoes()
        End If

    End Sub

    ' Imprimir o cupom (Impressão somente sem tratamento de erros) 
    Private Sub bt_ImprimeCupom_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles bt_ImprimeCupom.Click

        If boPortaAberta = False Then
            Call ExibeMsgErro("A Porta de Comunicação está fechada. Verifique.")
        Else
            Call DesabilitaBotoes()

            Call ExibeMsgAguarde("Imprimindo o cupom. Aguarde ...")
            ' Sends the receipt without the status, prepare, wait or cut steps that the full
            ' sequence adds.
            If Imprime_Cupom() = True Then
                Call ExibeMsgConclusao("Sucesso na impressão do cupom.")
            Else
                Call ExibeMsgErro("Ocorreu algum erro durante a impressão do cupom. Verifique.")
            End If

            Call HabilitaBotoes()
        End If
    End Sub


    ' *** Tratamento de Diretórios ***
    Private Sub Drivelistbox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Drivelistbox.SelectedIndexChanged
        Try
            ' Setting Dirlistbox.Path raises Dirlistbox.Change, which moves FileListBox to the
            ' same path.
            Dirlistbox.Path = Drivelistbox.Drive
            ' Updated only after the path was set without error, so tempDrive always holds the
            ' last drive that worked.
            tempDrive = Drivelistbox.Drive

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Erro!", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Setting Drive back selects the last drive that worked.
            Drivelistbox.Drive = tempDrive
        End Try
    End Sub

End Class
