Imports System.Runtime.InteropServices
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Friend Class frm_Principal
	Inherits System.Windows.Forms.Form

    Public WithEvents Label13 As System.Windows.Forms.Label

    Private Sub InitVariavelCmd()

        CmdStatusTipoPapel = ""
        CmdStatusTipoGenerico = ""

        cmdPulsoGaveta = Chr(&H1B) & "&0" & Chr(12) & "0"
        cmdCortePapel = Chr(27) & "w"
        cmdIntercalados2e5 = Chr(&H1B) & "|1x" & Chr(&H2)
        cmdCODE39 = Chr(&H1B) & "|2x" & Chr(&H2)
        cmdEAN8 = Chr(&H1B) & "|4x" & Chr(&H2)
        cmdEAN13 = Chr(&H1B) & "|0x" & Chr(&H2)
        cmdCode128 = Chr(&H1B) & "|3x" & Chr(&H2)
        cmdAtivaNegrito = Chr(&H1B) & "E"
        cmdDesativaNegrito = Chr(&H1B) & "F"
        cmdAtivaExpandido = Chr(&H1B) & "W1"
        cmdDesativaExpandido = Chr(&H1B) & "W0"
        cmdAtivaCondensado = Chr(&HF)
        cmdDesativaCondensado = Chr(&H12)
        cmdAtivaSublinhado = Chr(&H1B) & "-1"
        cmdDesativaSublinhado = Chr(&H1B) & "-0"
        cmdAtivaItalico = Chr(&H1B) & "4"
        cmdDesativaItalico = Chr(&H1B) & "5"
        cmdDesativaTodosAtributos = Chr(&H1B) & "H"

    End Sub

#Region "Procedimentos para a manipulação do: MegenCom32"

    Private Function AbrirPorta() As Boolean

        Dim iRet As Integer
        AbrirPorta = False
        '
        '######## Caso sejá Necessário ajustar os parâmetos da Porta de Comunicação "CheckList da MegenCom32" ########
        '
        Velocidade = 0
        Paridade = 0
        BitsDeDados = 0
        BitsDeParada = 0
        ControleDeFluxo = 0

        If Opt_PortaSerial.Checked = True Then
            PortaComunicacao = "COM" & CStr(cmb_PortaSerial.SelectedIndex + 1)

            If cmb_Velocidade.SelectedIndex = 0 Then
                Velocidade = 9600
            ElseIf cmb_Velocidade.SelectedIndex = 1 Then
                Velocidade = 19200
            ElseIf cmb_Velocidade.SelectedIndex = 2 Then
                Velocidade = 38400
            ElseIf cmb_Velocidade.SelectedIndex = 3 Then
                Velocidade = 57600
            ElseIf cmb_Velocidade.SelectedIndex = 4 Then
                Velocidade = 115200
            Else
                Velocidade = 57600
            End If

            If cmb_Paridade.SelectedIndex = 0 Then
                Paridade = AscW("P")
            ElseIf cmb_Paridade.SelectedIndex = 1 Then
                Paridade = AscW("I")
            ElseIf cmb_Paridade.SelectedIndex = 2 Then
                Paridade = AscW("N")
            Else
                Paridade = AscW("N")
            End If

            If cmb_BitDados.SelectedIndex = 0 Then
                BitsDeDados = 8
            ElseIf cmb_BitDados.SelectedIndex = 1 Then
                BitsDeDados = 7
            Else
                BitsDeDados = 8
            End If

            If cmb_BitParada.SelectedIndex = 0 Then
                BitsDeParada = 1
            ElseIf cmb_BitParada.SelectedIndex = 1 Then
                BitsDeParada = 2
            Else
                BitsDeParada = 1
            End If

            If cmb_ControlFluxo.SelectedIndex = 0 Then
                ControleDeFluxo = 0
            ElseIf cmb_ControlFluxo.SelectedIndex = 1 Then
                ControleDeFluxo = 1
            ElseIf cmb_ControlFluxo.SelectedIndex = 2 Then
                ControleDeFluxo = 2
            Else
                ControleDeFluxo = 1
            End If


        ElseIf Opt_PortaParalela.Checked = True Then

            If cmb_PortaParalela.SelectedIndex = 0 Then
                PortaComunicacao = "LPT1"
            ElseIf cmb_PortaParalela.SelectedIndex = 1 Then
                PortaComunicacao = "LPT2"
            Else
                PortaComunicacao = "LPT1"
            End If

        ElseIf Opt_PortaUSB.Checked = True Then
            PortaComunicacao = "USB000"
        Else
            MsgBox("FALHA: Escolha a interface de comunicação.")
            Exit Function
        End If

        iRet = MEGENCOM32_AbrirDispositivo(PortaComunicacao, Velocidade, CByte(Paridade), BitsDeDados, BitsDeParada, ControleDeFluxo)

        If iRet <> 0 Then
            MsgBox("FALHA: Função: [AbrirPorta()] - Porta: [" + PortaComunicacao + "] - Retorno: [" + Str(iRet) + "]")
            iRet = MEGENCOM32_FecharDispositivo(PortaComunicacao)
        Else
            boPortaAberta = True
            AbrirPorta = True
        End If

    End Function

    Private Function FecharPorta() As Boolean

        Dim iRet As Integer
        FecharPorta = False
        If boPortaAberta = False Then Exit Function
        iRet = MEGENCOM32_FecharDispositivo(PortaComunicacao)
        If iRet <> 0 Then
            MsgBox("FALHA: Função: [FecharPorta()] - Porta: [" + PortaComunicacao + "] - Retorno: [" + Str(iRet) + "]")
        Else
            boPortaAberta = False
            FecharPorta = True
        End If

    End Function

    Private Function LeraPorta(ByRef bBuffer As String, ByVal NumBytesLer As Integer, ByRef TamLido As Integer) As Boolean

        Dim TamBufferGarantia As Integer
        Dim iRet As Integer
        Dim sBufferGarantia As String
        Dim nBytesRecebidos As Integer
        bBuffer = ""
        TamLido = 0
        LeraPorta = False
        Do
            '
            'Constroi-se um Buffer de garantia para recepção, respeitando o fato de que não podemos ler mais
            'do que determinado número de bytes, da porta de comunicação que estamos utilizando.
            'Se for necessário fazer a leitura de mais bytes em uma única vez, tanto faz, pois de qualquer maneira, estaremos fazendo um
            'loop para construir o que é desejado!
            '
            TamBufferGarantia = NumBytesLer - TamLido
            If TamBufferGarantia > TamBlocosLeituraPorta Then
                TamBufferGarantia = TamBlocosLeituraPorta
            End If
            sBufferGarantia = New String(ControlChars.NullChar, TamBufferGarantia)
            '   Efetua-se a leitura da porta
            iRet = MEGENCOM32_LeroDispositivo(PortaComunicacao, _
            sBufferGarantia, _
            TamBufferGarantia, _
            nBytesRecebidos)
            If iRet <> 0 Then
                MsgBox("[LeraPorta()] - TamLido: [" + Str(TamLido) + "] - nBytesRecebidos: [" + Str(nBytesRecebidos) + "] - Retorno: [" + Str(iRet) + "]")
                Exit Function
            End If

            If nBytesRecebidos = 0 Then
                '   Saiu por um erro na comunicação, operação cancelada pelo usuário, ou TimeOut.
                Exit Do
            Else
                '   Caso tenha lido pelo menos 1 byte da interface
                bBuffer = bBuffer + sBufferGarantia
                TamLido = nBytesRecebidos + TamLido
                AguardarMilisegundos(20)
            End If
        Loop While (TamLido <> NumBytesLer)

        LeraPorta = True

    End Function
    Private Function EscreverNaPorta(ByVal bBuffer As String, ByVal TamBuffer As Integer, ByVal AguardarQtosMs As Integer) As Boolean

        Dim iRet As Integer
        Dim nBytesEnviados As Integer
        Dim TamGravado As Integer
        Dim Indice As Integer
        Dim Tentativas As Short
        EscreverNaPorta = True
        '   Não há o que enviar?
        If TamBuffer = 0 Then
            Exit Function
        End If

        TamGravado = 0
        nBytesEnviados = 0
        Indice = 1
        Tentativas = 0

        While ((TamBuffer - TamGravado > 0) And (Tentativas < NumTentativasEscrita))
            '
            'Ajusta-se o indice conforme a quantidade de informações que foram
            'gravadas em uma única passagem pela DLL, de forma que possamos
            'prosseguir na quebra de informações.
            '
            Indice = Indice + nBytesEnviados
            '
            'Envia o buffer para a serial
            '
            iRet = MEGENCOM32_EscrevernoDispositivo(PortaComunicacao, _
            Mid(bBuffer, Indice, TamBuffer), _
            TamBuffer - TamGravado, _
            nBytesEnviados)
            If iRet <> 0 Then
                Exit While
            ElseIf nBytesEnviados = 0 Then
                Tentativas = Tentativas + 1
            Else
                '
                'Ok, sem erro.
                '
                Tentativas = 0
            End If
            '
            'Soma os "n" bytes gravados ---e--- aguarda a
            'quantidade de milisegundos definidos por AguardarQtosMs.
            '
            TamGravado = TamGravado + nBytesEnviados
            AguardarMilisegundos(AguardarQtosMs)
        End While

        If iRet <> 0 Or TamGravado < TamBuffer Then
            MsgBox("EscreverNaPorta() - Enviados: [" + Str(TamBuffer - TamGravado) + "] - TamEscrito: [" + Str(nBytesEnviados) + "] - Retorno: [" + Str(iRet) + "]")
            EscreverNaPorta = False
        Else
            '
            'Guarda variável global para controles internos.
            '
            NumBytesEnviados = TamGravado
        End If

    End Function
    ' Rotina de aguardo de milisegundos sem "trancar" a tela.
    Private Sub AguardarMilisegundos(ByRef QuantoTempo As Integer)
        Dim TimeInicio As Integer
        TimeInicio = GetTickCount()
        While GetTickCount() < TimeInicio + QuantoTempo
            System.Windows.Forms.Application.DoEvents()
        End While
    End Sub
    Private Function LimparLeituraPorta() As Boolean

        Dim bByte As String
        Dim TamLido As Integer
        '
        'Recebe o caracter:
        '
        LimparLeituraPorta = False
        TamLido = 0
        Do
            '
            'funciona por ler um byte de cada vez, até não ter mais o que ler!
            '
            bByte = ""
            If LeraPorta(bByte, 1, TamLido) = False Then
                Exit Function
            End If
        Loop While (TamLido <> 0)

        LimparLeituraPorta = True

    End Function

#End Region

#Region "Procedimentos para a manipulação do: LOG"

    'Todos os procedimentos internos para a manipulação do LOG devem estar inclusos aqui!
    ' -----------ATIVA LOG
    Private Function AtivarLOG(ByVal CamadaLOG As Short, _
                               ByVal NivelDepuracaoLOG As Short) As Boolean
        Dim iRet As Integer
        AtivarLOG = True
        iRet = MEGENCOM32_AtivarLOG(CamadaLOG, NivelDepuracaoLOG)
        If iRet <> 0 Then
            MsgBox("FALHA: Função: [AtivarLOG()] - Camada: [" + Str(CamadaLOG) + "] - Nível: [" + Str(NivelDepuracaoLOG) + "] - Retorno: [" + Str(iRet) + "]")
            AtivarLOG = False
        End If

    End Function
    ' -----------FIM - ATIVA LOG
    'DESATIVA LOG
    Private Function DesativarLOG(ByVal CamadaLOG As Short) As Boolean
        Dim iRet As Integer
        DesativarLOG = True
        iRet = MEGENCOM32_DesativarLOG(CamadaLOG)
        If iRet <> 0 Then
            MsgBox("FALHA: Função: [DesativarLOG()] - Camada: [" + Str(CamadaLOG) + "] - Retorno: [" + Str(iRet) + "]")
            DesativarLOG = False
        End If

    End Function

#End Region

#Region "Procedimentos para a manipulação do: TIMEOUT"

    ' Esta função tem objetivo de configurar o TimeOut das funções da MegenCom, que envolve "transmissão" e "recepção".
    Private Function ConfigurarTimeoutRXTX(ByVal TimeoutRX As Integer, _
                                           ByRef TimeoutTX As Integer) As Boolean
        Dim iRet As Integer
        ConfigurarTimeoutRXTX = True

        iRet = MEGENCOM32_ConfigurarTimeoutsRXTX(PortaComunicacao, _
                                                 TimeoutRX, _
                                                 TimeoutTX)
        If iRet <> 0 Then
            MsgBox("FALHA: [ConfigurarTimeoutRXTX)] - Função: [MEGENCOM32_ConfigurarTimeoutsRXTX()]" + " - Retorno: [" + Str(iRet) + "]")
            ConfigurarTimeoutRXTX = False
            Exit Function
        End If

    End Function
#End Region

#Region "Procedimentos para INICIAR e AGUARDAR a impressão do CUPOM"

    ' Para imprimir é necessário um bip antes do envio dos dados, e a verificação após o termino da impressão
    ' pode ser necessário mais de um digito, pois, apesar dos critérios utilizado para a detecção de erros, é possível
    ' que aquela que pode garantir uma impressão de cupom sucedida, seja manipulada no ato da espera do aguardo, quando não,
    ' o ato da verificação do aguardo pode ser rejeitada simplesmente por não ser possível validar o procedimento por uma possível falha
    ' de comunicação.

    ' Bip sonoro para o início da impressão de cupons
    Private Function PreparaImpressao() As Boolean
        Dim iRet As Integer
        PreparaImpressao = True
        iRet = MEGENCOM32_PreparaImpressao(PortaComunicacao)
        If iRet <> 0 Then
            MsgBox("FALHA: Função: [PreparaImpressao()] - Retorno: [" + Str(iRet) + "]")
            PreparaImpressao = False
        End If

    End Function

    'Aguarda a impressora imprimir o cupom
    Private Function AguardaImpressao() As Boolean
        Dim iRet As Integer
        Dim TempoCupom As Integer
        Dim TempoMinimo As Integer
        AguardaImpressao = True
        'Tempo máximo, em milisegundos, em que a MegenCom32 vai tentar verificar
        'se o cupom foi impresso com sucesso.
        TempoMinimo = 5000
        '
        'Com base na quantidade de caracteres enviados para a impressora,
        'tenta-se calcular quantos milisegundos deve-se aguardar pela
        'impressão, utilizando o tempo limite igual ou maior, levando-se
        'em consideração o "TempoMinimo" de 5000 ms.
        'Equação utilizada:
        'A impressora gasta 0,3segundo para cada 52 caracteres, aproximadamente, então,
        'dessa forma temos que:
        '      Quantos ms a impressora tardou para imprimir? (Incógnita X?)
        '      Quantos ms ela levou pra reproduzir 52 caracteres? (300)
        'A própria formula para descobrir "X" está resolvida abaixo, somando-se 1000 ms:
        '
        TempoCupom = CType(1000 + NumBytesEnviados / 52 * 300, Integer)
        If TempoCupom > TempoMinimo Then TempoMinimo = TempoCupom
        ExibeMsgAguarde("Aguardando a conclusão da impressão do Cupom...")
        iRet = MEGENCOM32_AguardaImpressao(PortaComunicacao, _
                                           TempoMinimo)
        If iRet <> 0 Then
            MsgBox("FALHA: Função: [AguardaImpressao)] - Retorno: [" + Str(iRet) + "]")
            AguardaImpressao = False
        End If

        'Algumas impressoras de cupom não respondem ao comando, sendo "SIMULADA" a resposta pela DLL MegenCom
        'sendo assim, a impressora imprimirá normalmente o cupom, sem o "bip" inicial, e assim não é possiel detectar
        'se a impressora concluiu a impressão do cupom.
        System.Windows.Forms.Application.DoEvents()

    End Function

#End Region

#Region "Procedimentos para ESTATUS do DISPOSITIVO - Interface Visual"

    ' Esta é a rotina de verificação do STATUS da porta.
    Private Function StatusDoDispositivo() As Boolean
        Dim iRet As Integer
        Dim btStatus As Byte
        StatusDoDispositivo = False
        '
        'Obtém o STATUS da porta, selecionada, e ajusta o
        'chk_OnLine conforme necessário.
        '
        '
        lbl_StatusDoDispositivo.Text = ""
        btStatus = 255
        chk_OnLine.CheckState = System.Windows.Forms.CheckState.Unchecked
        chk_ComErro.CheckState = System.Windows.Forms.CheckState.Unchecked
        chk_Busy.CheckState = System.Windows.Forms.CheckState.Unchecked
        chk_SemPapel.CheckState = System.Windows.Forms.CheckState.Unchecked
        iRet = MEGENCOM32_StatusDoDispositivo(PortaComunicacao, btStatus)
        If iRet <> 0 Then
            MsgBox("FALHA: Função: [StatusDoDispositivo()] - Retorno: [" + Str(iRet) + "]")
        Else
            'Exibe o número do STATUS na porta de comunicação.
            lbl_StatusDoDispositivo.Text = btStatus

            '
            'Resumidamente, possuimos apenas:
            '
            'SERIAL e USB
            '   - Online/Offline
            '   - Busy Printer
            '
            'PARALELA
            '   - Online/Offline
            '   - Busy Printer
            '   - Com Erro
            '   - Sem Papel
            '
            If (Opt_PortaSerial.Checked Or Opt_PortaUSB.Checked) Then

                If ((btStatus And MASK_BIT7) <> 0) Then
                    chk_Busy.CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chk_Busy.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If

                If (btStatus And MASK_BIT4) = 0 Then
                    chk_OnLine.CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chk_OnLine.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If

            ElseIf Opt_PortaParalela.Checked = True Then

                If ((btStatus And MASK_BIT4) <> 0) Then
                    chk_OnLine.CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chk_OnLine.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If

                If (btStatus And MASK_BIT3) = 0 Then
                    chk_ComErro.CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chk_ComErro.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If

                If ((btStatus And MASK_BIT7) <> 0) Then
                    chk_Busy.CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chk_Busy.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If

                If ((btStatus And MASK_BIT5) <> 0) Then
                    chk_SemPapel.CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chk_SemPapel.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If

            End If

            StatusDoDispositivo = True
        End If

    End Function

#End Region

#Region "Procedimentos para LIMPAR ZERAR ENVIAR LER TRATAR STATUS DO DISPOSITIVO"

    Private Function EscreverByteStatus(ByVal Tipo As Short) As Boolean

        '
        'Envia o comando de STATUS para a impressora
        'procurando tratar o byte retornado abaixo.
        '
        Dim strComando As String
        EscreverByteStatus = False
        If Tipo = StatusTipoPapel Then
            strComando = CmdStatusTipoPapel
        ElseIf Tipo = StatusTipoGenerico Then
            strComando = CmdStatusTipoGenerico
        Else
            Exit Function
        End If
        '
        'Envia o comando para a impressora, solicitando o STATUS
        'do dispositivo.
        '
        If EscreverNaPorta(strComando, _
                           TamCmdStatus, _
                           AguardarQtosMs) = False Then
            Exit Function
        Else
            EscreverByteStatus = True
        End If


    End Function

    Private Function AguardaByteStatus(ByVal Tipo As Short, _
                                       ByVal QuantosMilisegundos As Integer, _
                                       ByRef bByte As Byte) As Boolean

        Dim TotalBytesLidos As Integer
        Dim StrStatus As String
        Dim TimeInicio As Integer
        '
        'Aguarda a impressora:
        '
        '   Primeiro: Retornar o BYTE de STATUS
        '   Segundo : Rejeitar alguns BYTES de STATUS que Chegam no inicio da
        '             comunicação e não possuem informação nenhuma, lixo.
        '
        TimeInicio = GetTickCount()
        AguardaByteStatus = False
        While GetTickCount() < TimeInicio + QuantosMilisegundos
            '
            'Espera o caracter:
            '
            StrStatus = ""
            If LeraPorta(StrStatus, 1, TotalBytesLidos) = False Then Exit Function
            '
            'Cai aqui,
            '   -Ou porque chegou um Status
            '   -Ou porque não foi nada lido (QtoTempo + TimeInicio)
            '
            If TotalBytesLidos > 0 Then
                bByte = Asc(Mid(StrStatus, 1))
                If Tipo = StatusTipoPapel Then
                    If ((bByte And MASK_BIT5) = MASK_BIT5) And _
                        ((bByte And MASK_BIT6) = 0) Then
                        AguardaByteStatus = True
                        Exit Function
                    End If
                ElseIf Tipo = StatusTipoGenerico Then
                    If ((bByte And MASK_BIT5) = 0) And _
                     ((bByte And MASK_BIT6) = MASK_BIT6) Then
                        AguardaByteStatus = True
                        Exit Function
                    End If
                End If
                MsgBox("Chegou byte: [" + Str(bByte) + "] - Mas não é o esperado!")
            End If
        End While

    End Function

    '
    '################################################################LIMPAR TELA STATUS TIPO PAPEL###############################################################
    Private Sub LimpaTela_StatusTipoPapel()

        chk_StatusPapelAutomatico.CheckState = System.Windows.Forms.CheckState.Unchecked
        chk_StatusPapelSempre0.CheckState = System.Windows.Forms.CheckState.Unchecked
        chk_StatusPapelSempre1.CheckState = System.Windows.Forms.CheckState.Unchecked
        chk_TensaoVH.CheckState = System.Windows.Forms.CheckState.Unchecked
        chk_TemperaturaAcima.CheckState = System.Windows.Forms.CheckState.Unchecked
        chk_CabecaLevantada.CheckState = System.Windows.Forms.CheckState.Unchecked
        chk_StatusFimPapel.CheckState = System.Windows.Forms.CheckState.Unchecked
        chk_StatusPoucoPapel.CheckState = System.Windows.Forms.CheckState.Unchecked

        chk_StatusPapelAutomatico.Font = VB6.FontChangeBold(chk_StatusPapelAutomatico.Font, False)
        chk_StatusPapelSempre0.Font = VB6.FontChangeBold(chk_StatusPapelSempre0.Font, False)
        chk_StatusPapelSempre1.Font = VB6.FontChangeBold(chk_StatusPapelSempre1.Font, False)
        chk_TensaoVH.Font = VB6.FontChangeBold(chk_TensaoVH.Font, False)
        chk_TemperaturaAcima.Font = VB6.FontChangeBold(chk_TemperaturaAcima.Font, False)
        chk_CabecaLevantada.Font = VB6.FontChangeBold(chk_CabecaLevantada.Font, False)
        chk_StatusFimPapel.Font = VB6.FontChangeBold(chk_StatusFimPapel.Font, False)
        chk_StatusPoucoPapel.Font = VB6.FontChangeBold(chk_StatusPoucoPapel.Font, False)

    End Sub
    '
    '################################################################RECEBE TIPO PAPEL STATUS###############################################################
    '
    Private Function Recebe_StatusTipoPapel() As Boolean
        Dim bByte As Byte

        Recebe_StatusTipoPapel = True
        lbl_StatusTipoPapel.Text = ""

        If AguardaByteStatus(StatusTipoPapel, _
                             5000, _
                             bByte) = False Then
            MsgBox("FALHA: Função: [Recebe_StatusTipoPapel()] - 0 (zero) bytes lidos.")
            Recebe_StatusTipoPapel = False
        Else
            lbl_StatusTipoPapel.Text = CStr(bByte)
            If (bByte And MASK_BIT0) = MASK_BIT0 Then chk_StatusPoucoPapel.CheckState = System.Windows.Forms.CheckState.Checked
            If (bByte And MASK_BIT1) = MASK_BIT1 Then chk_StatusFimPapel.CheckState = System.Windows.Forms.CheckState.Checked
            If (bByte And MASK_BIT2) = MASK_BIT2 Then chk_CabecaLevantada.CheckState = System.Windows.Forms.CheckState.Checked
            If (bByte And MASK_BIT3) = MASK_BIT3 Then chk_TemperaturaAcima.CheckState = System.Windows.Forms.CheckState.Checked
            If (bByte And MASK_BIT4) = MASK_BIT4 Then chk_TensaoVH.CheckState = System.Windows.Forms.CheckState.Checked
            If (bByte And MASK_BIT5) = MASK_BIT5 Then chk_StatusPapelSempre1.CheckState = System.Windows.Forms.CheckState.Checked
            If (bByte And MASK_BIT6) = MASK_BIT6 Then chk_StatusPapelSempre0.CheckState = System.Windows.Forms.CheckState.Checked
        End If
    End Function
    '
    '################################################################TRATA TIPO PAPEL STATUS###############################################################
    '
    Private Function Trata_StatusTipoPapel() As Boolean

        Trata_StatusTipoPapel = True

        If chk_StatusPoucoPapel.CheckState = System.Windows.Forms.CheckState.Checked Then
            chk_StatusPoucoPapel.Font = VB6.FontChangeBold(chk_StatusPoucoPapel.Font, True)
        End If

        If chk_StatusFimPapel.CheckState = System.Windows.Forms.CheckState.Checked Then
            chk_StatusFimPapel.Font = VB6.FontChangeBold(chk_StatusFimPapel.Font, True)
            Trata_StatusTipoPapel = False
        End If

        If chk_CabecaLevantada.CheckState = System.Windows.Forms.CheckState.Checked Then
            chk_CabecaLevantada.Font = VB6.FontChangeBold(chk_CabecaLevantada.Font, True)
            Trata_StatusTipoPapel = False
        End If

        If chk_TemperaturaAcima.CheckState = System.Windows.Forms.CheckState.Checked Then
            chk_TemperaturaAcima.Font = VB6.FontChangeBold(chk_TemperaturaAcima.Font, True)
            Trata_StatusTipoPapel = False
        End If

        If chk_TensaoVH.CheckState = System.Windows.Forms.CheckState.Checked Then
            chk_TensaoVH.Font = VB6.FontChangeBold(chk_TensaoVH.Font, True)
            Trata_StatusTipoPapel = False
        End If

    End Function
    '
    '################################################################ENVI TRAT STATUS TIPO PAPEL###############################################################
    '

    Private Function EnviaTrata_StatusTipoPapel() As Boolean

        EnviaTrata_StatusTipoPapel = False

        Call LimpaTela_StatusTipoPapel()
        '
        '   Limpar as possíveis respostas de escuta da porta de comunicação,
        '   antes de iniciar qualquer -EnviaComando-
        '
        If LimparLeituraPorta() = False Then
            Exit Function
        End If
        '
        '   Envia comando para o dispositivo
        '
        If EscreverByteStatus(StatusTipoPapel) = False Then
            Exit Function
        End If
        AguardarMilisegundos(MiliSegPrepararStatus)
        ' Aguarda Recebe e Trata o "STATUS"!
        If Recebe_StatusTipoPapel() = False Then
            Exit Function
        End If

        If Trata_StatusTipoPapel() = False Then
            Exit Function
        End If

        EnviaTrata_StatusTipoPapel = True
        Exit Function

    End Function
    '
    '################################################################LIMPAR TELA STATUS TIPO GENERICO###############################################################
    '
    Private Sub LimpaTela_StatusTipoGenerico()

        chk_StatusGenericoAutomatico.CheckState = System.Windows.Forms.CheckState.Unchecked
        chk_StatusGenericoSempre1.CheckState = System.Windows.Forms.CheckState.Unchecked
        chk_StatusGenericoSempre0.CheckState = System.Windows.Forms.CheckState.Unchecked
        chk_FalhaInterna.CheckState = System.Windows.Forms.CheckState.Unchecked
        chk_BufferRecepcaoVazio.CheckState = System.Windows.Forms.CheckState.Unchecked
        chk_BufferRecepcaoCheio.CheckState = System.Windows.Forms.CheckState.Unchecked
        chk_SensorGaveta.CheckState = System.Windows.Forms.CheckState.Unchecked
        chk_TampaAberta.CheckState = System.Windows.Forms.CheckState.Unchecked

        chk_StatusGenericoAutomatico.Font = VB6.FontChangeBold(chk_StatusGenericoAutomatico.Font, False)
        chk_StatusGenericoSempre1.Font = VB6.FontChangeBold(chk_StatusGenericoSempre1.Font, False)
        chk_StatusGenericoSempre0.Font = VB6.FontChangeBold(chk_StatusGenericoSempre0.Font, False)
        chk_FalhaInterna.Font = VB6.FontChangeBold(chk_FalhaInterna.Font, False)
        chk_BufferRecepcaoVazio.Font = VB6.FontChangeBold(chk_BufferRecepcaoVazio.Font, False)
        chk_BufferRecepcaoCheio.Font = VB6.FontChangeBold(chk_BufferRecepcaoCheio.Font, False)
        chk_SensorGaveta.Font = VB6.FontChangeBold(chk_SensorGaveta.Font, False)
        chk_TampaAberta.Font = VB6.FontChangeBold(chk_TampaAberta.Font, False)

    End Sub
    '
    '################################################################RECEBE TIPO GENERICO STATUS###############################################################
    '
    Private Function Recebe_StatusTipoGenerico() As Boolean
        Dim bByte As Byte

        Recebe_StatusTipoGenerico = True
        lbl_StatusTipoGenerico.Text = ""
        If AguardaByteStatus(StatusTipoGenerico, _
                             5000, _
                             bByte) = False Then
            MsgBox("FALHA: Função: [Recebe_StatusTipoGenerico()] - 0 (zero) bytes lidos.")
            Recebe_StatusTipoGenerico = False
        Else
            lbl_StatusTipoGenerico.Text = CStr(bByte)
            If (bByte And MASK_BIT0) = MASK_BIT0 Then chk_TampaAberta.CheckState = System.Windows.Forms.CheckState.Checked
            If (bByte And MASK_BIT1) = MASK_BIT1 Then chk_SensorGaveta.CheckState = System.Windows.Forms.CheckState.Checked
            If (bByte And MASK_BIT2) = MASK_BIT2 Then chk_BufferRecepcaoCheio.CheckState = System.Windows.Forms.CheckState.Checked
            If (bByte And MASK_BIT3) = MASK_BIT3 Then chk_BufferRecepcaoVazio.CheckState = System.Windows.Forms.CheckState.Checked
            If (bByte And MASK_BIT4) = MASK_BIT4 Then chk_FalhaInterna.CheckState = System.Windows.Forms.CheckState.Checked
            If (bByte And MASK_BIT5) = MASK_BIT5 Then chk_StatusGenericoSempre0.CheckState = System.Windows.Forms.CheckState.Checked
            If (bByte And MASK_BIT6) = MASK_BIT6 Then chk_StatusGenericoSempre1.CheckState = System.Windows.Forms.CheckState.Checked
        End If

    End Function
    '
    '################################################################TRATA TIPO GENERICO STATUS###############################################################
    '
    Private Function Trata_StatusTipoGenerico() As Boolean

        Trata_StatusTipoGenerico = True

        If chk_TampaAberta.CheckState = System.Windows.Forms.CheckState.Checked Then
            chk_TampaAberta.Font = VB6.FontChangeBold(chk_TampaAberta.Font, True)
            Trata_StatusTipoGenerico = False
        End If

        If chk_SensorGaveta.CheckState = System.Windows.Forms.CheckState.Checked Then
            chk_SensorGaveta.Font = VB6.FontChangeBold(chk_SensorGaveta.Font, True)
        End If


        If chk_BufferRecepcaoCheio.CheckState = System.Windows.Forms.CheckState.Checked Then
        End If

        If chk_BufferRecepcaoVazio.CheckState = System.Windows.Forms.CheckState.Checked Then
        End If

        If chk_FalhaInterna.CheckState = System.Windows.Forms.CheckState.Checked Then
            chk_FalhaInterna.Font = VB6.FontChangeBold(chk_FalhaInterna.Font, True)
            Trata_StatusTipoGenerico = False
        End If

    End Function
    '
    '################################################################ENVI TRAT STATUS TIPO GENERICO###############################################################
    '
    Private Function EnviaTrata_StatusTipoGenerico() As Boolean

        EnviaTrata_StatusTipoGenerico = False

        Call LimpaTela_StatusTipoGenerico()
        '
        '   Limpar as possíveis respostas de escuta da porta de comunicação,
        '   antes de iniciar qualquer -EnviaComando-
        '
        If LimparLeituraPorta() = False Then
            Exit Function
        End If
        '
        '   Envia comando para o dispositivo
        '
        If EscreverByteStatus(StatusTipoGenerico) = False Then
            Exit Function
        End If
        AguardarMilisegundos(MiliSegPrepararStatus)
        ' Aguarda Recebe e Trata o "STATUS"!
        If Recebe_StatusTipoGenerico() = False Then
            Exit Function
        End If

        If Trata_StatusTipoGenerico() = False Then
            Exit Function
        End If

        EnviaTrata_StatusTipoGenerico = True

        Exit Function

    End Function
    '
    '################################################################VERIFICA TODOS STATUS###############################################################
    '
    Private Function VerificaTodosStatus() As Boolean
        ' Faz envio, leitura e tratativa de todos os status da Impressora "Gavetas e inferfaces"
        VerificaTodosStatus = True

        ' Verifica o STATUS do "PAPEL" da impressora
        If EnviaTrata_StatusTipoPapel() = False Then
            VerificaTodosStatus = False
        End If
        ' Verifica o STATUS Genérico "TAMPA e GAVETA"
        If EnviaTrata_StatusTipoGenerico() = False Then
            VerificaTodosStatus = False
        End If

    End Function

#End Region

End Class
