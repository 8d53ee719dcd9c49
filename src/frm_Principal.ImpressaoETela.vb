' Builds byte commands for a receipt printer from the form's selections and sends them through
' EscreverNaPorta, which reports success or failure. Imprime_Cupom assembles one command string
' and a separate byte count for the chosen print type (styled text, barcode, QR code, numbered
' lines or a file), then sends both in one call. File printing goes through ImprimeDeArquivo and
' sends the file whole or in blocks. The remaining routines color the status box, keep the file
' pickers in sync, open and close the port with the form, and toggle control groups in
' enable/disable pairs that share the same controls.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class frm_Principal
	Inherits System.Windows.Forms.Form
	
	
	''' <summary>
	''' Returns True only when the command reached EscreverNaPorta and it succeeded; every jump to
	''' FimTeste before that keeps the initial False.
	''' </summary>
	Private Function Imprime_Cupom() As Boolean
		
		Dim A As Short
		Dim cmdTextoImpressao As String
		
		Dim I As Short
		Dim C As String
		Dim CMDQrcode_ECC As String
		Dim CMDQrcode_Largura As String
		Dim CMDQrcode_Bufferzip As String
		Dim CMDQrcode_Executar As String
		Dim Ecc As Byte
		Dim QRCode_Larg As Byte
		Dim m As String
		Dim n As String
		Dim PL As Byte
		Dim PH As Byte
		Dim cmdGrafico As String
		Dim DadosGrafico As String
		Dim TamanhoGrafico As Short
		Dim LCmdQRCode_Prefixo As Short
		Dim LCmdQRCode_ECC As Short
		Dim LCmdQRcode_Larg As Short
		Dim LCmdQRCode_Bufferzip As Short
		Dim LCmdQRCode_Executar As Short
		
		Dim LenCodigoImpressao As Short
		' Counts the bytes sent alongside cmdTextoImpressao, so every append to the string needs a
		' matching addition here; it starts at zero as an Integer local.
		Dim TamanhoComando As Integer
		Dim NomeArquivo As String
		
		
		Imprime_Cupom = False
		cmdTextoImpressao = ""
		
		'================================================================
		
		If Opt_CupomComAtributos.Checked = True Then
			
			' The all-attributes sample overrides the individual checkboxes and prints fixed demo
			' lines before the user's text.
			If Chk_TodosAtributos.CheckState = System.Windows.Forms.CheckState.Checked Then
				
				' Segue os atributos enfatizado, expandido, condensado, sublinhado e italico e liga todos os atributos
				cmdTextoImpressao = cmdTextoImpressao & cmdAtivaNegrito & "Negrito (enfatizado)." & cmdDesativaNegrito & vbLf
				
				' The count is the on-command, the text, the off-command and the line feed.
				TamanhoComando = TamanhoComando + Tam_cmdAtivaNegrito + Len("Negrito (enfatizado).") + Tam_cmdDesativaNegrito + 1
				
				
				cmdTextoImpressao = cmdTextoImpressao & cmdAtivaExpandido & "Expandido." & cmdDesativaExpandido & vbLf
				
				TamanhoComando = TamanhoComando + Tam_cmdAtivaExpandido + Len("Expandido.") + Tam_cmdDesativaExpandido + 1
				
				
				cmdTextoImpressao = cmdTextoImpressao & cmdAtivaCondensado & "Condensado." & cmdDesativaCondensado & vbLf
				
				TamanhoComando = TamanhoComando + Tam_cmdAtivaCondensado + Len("Condensado.") + Tam_cmdDesativaCondensado + 1
				
				
				cmdTextoImpressao = cmdTextoImpressao & cmdAtivaSublinhado & "Sublinhado." & cmdDesativaSublinhado & vbLf
				
				TamanhoComando = TamanhoComando + Tam_cmdAtivaSublinhado + Len("Sublinhado.") + Tam_cmdDesativaSublinhado + 1
				
				
				cmdTextoImpressao = cmdTextoImpressao & cmdAtivaItalico & "Italico." & cmdDesativaItalico & vbLf
				
				TamanhoComando = TamanhoComando + Tam_cmdAtivaItalico + Len("Italico.") + Tam_cmdDesativaItalico + 1
				
				
				cmdTextoImpressao = cmdTextoImpressao & cmdAtivaCondensado & cmdAtivaSublinhado & "Condensado & Sublinhado." & cmdDesativaTodosAtributos & vbLf
				
				' cmdDesativaTodosAtributos turns off both attributes.
				TamanhoComando = TamanhoComando + Tam_cmdAtivaCondensado + Tam_cmdAtivaSublinhado + Len("Condensado & Sublinhado.") + Tam_cmdDesativaTodosAtributos + 1
				
				
				cmdTextoImpressao = cmdTextoImpressao & cmdAtivaItalico & cmdAtivaExpandido & "Expandido &  Italico." & cmdDesativaTodosAtributos & vbLf
				
				TamanhoComando = TamanhoComando + Tam_cmdAtivaItalico + Tam_cmdAtivaExpandido + Len("Expandido &  Italico.") + Tam_cmdDesativaTodosAtributos + 1
				
				
			Else
				
				' Individual attributes stack: each checked box adds its on-command in this order,
				' and one disable-all command after the text turns them all off.
				If Chk_Negrito.CheckState = System.Windows.Forms.CheckState.Checked Then
					
					cmdTextoImpressao = cmdTextoImpressao & cmdAtivaNegrito
					TamanhoComando = TamanhoComando + Tam_cmdAtivaNegrito
					
				End If
				
				If Chk_Italico.CheckState = System.Windows.Forms.CheckState.Checked Then
					
					cmdTextoImpressao = cmdTextoImpressao & cmdAtivaItalico
					TamanhoComando = TamanhoComando + Tam_cmdAtivaItalico
					
				End If
				
				If Chk_Sublinhado.CheckState = System.Windows.Forms.CheckState.Checked Then
					
					cmdTextoImpressao = cmdTextoImpressao & cmdAtivaSublinhado
					TamanhoComando = TamanhoComando + Tam_cmdAtivaSublinhado
					
				End If
				
				If Chk_Expandido.CheckState = System.Windows.Forms.CheckState.Checked Then
					
					cmdTextoImpressao = cmdTextoImpressao & cmdAtivaExpandido
					TamanhoComando = TamanhoComando + Tam_cmdAtivaExpandido
					
				End If
				
				If Chk_Condensado.CheckState = System.Windows.Forms.CheckState.Checked Then
					
					cmdTextoImpressao = cmdTextoImpressao & cmdAtivaCondensado
					TamanhoComando = TamanhoComando + Tam_cmdAtivaCondensado
					
				End If
				
				
			End If
			
			
			' Both attribute modes end with the user's text, and the shared disable-all command
			' resets the printer state before the graphic.
			cmdTextoImpressao = cmdTextoImpressao & TXT_Impressao.Text & cmdDesativaTodosAtributos & vbLf
			
			TamanhoComando = TamanhoComando + Len(TXT_Impressao.Text) + Tam_cmdDesativaTodosAtributos + 1
			
			n = vbLf
			m = Chr(25)
			A = 40
			' With A = 40, PL is 40 and PH is 0, and PL goes out first.
			PH = CByte(A / 256)
			PL = CByte(A Mod 256)
			cmdGrafico = Chr(27) & "n"
			cmdGrafico = cmdGrafico & n & m
			cmdGrafico = cmdGrafico & Chr(PL)
			cmdGrafico = cmdGrafico & Chr(PH)
			DadosGrafico = ""
			I = 0
			Do While I < 1000
				I = I + 1
				DadosGrafico = DadosGrafico & Chr(255)
			Loop
			cmdGrafico = cmdGrafico & DadosGrafico
			TamanhoGrafico = 6 + I
			cmdTextoImpressao = cmdTextoImpressao & cmdGrafico
			TamanhoComando = TamanhoComando + TamanhoGrafico
			
		ElseIf Opt_CodigoDeBarras.Checked = True Then
			
			' Encodes the two checkboxes as 0 (neither), 1 (above), 2 (below) or 3 (both); an
			' Indeterminate state matches no branch and leaves the shared PosicaoCodNumerico
			' unchanged.
			If Chk_CodAcima.CheckState = System.Windows.Forms.CheckState.Unchecked And Chk_CodAbaixo.CheckState = System.Windows.Forms.CheckState.Unchecked Then
				PosicaoCodNumerico = 0
			ElseIf Chk_CodAcima.CheckState = System.Windows.Forms.CheckState.Checked And Chk_CodAbaixo.CheckState = System.Windows.Forms.CheckState.Unchecked Then
				PosicaoCodNumerico = 1
			ElseIf Chk_CodAcima.CheckState = System.Windows.Forms.CheckState.Unchecked And Chk_CodAbaixo.CheckState = System.Windows.Forms.CheckState.Checked Then
				PosicaoCodNumerico = 2
			ElseIf Chk_CodAcima.CheckState = System.Windows.Forms.CheckState.Checked And Chk_CodAbaixo.CheckState = System.Windows.Forms.CheckState.Checked Then
				PosicaoCodNumerico = 3
			End If
			
			LenCodigoImpressao = Len(TXT_Impressao.Text)
			
			If Opt_CodBarras2de5.Checked = True Then
				
				' This symbology sends a length byte after the position byte; the text must
				' therefore be short enough for Chr to give one byte.
				cmdTextoImpressao = cmdIntercalados2e5 & Chr(PosicaoCodNumerico) & Chr(LenCodigoImpressao) & TXT_Impressao.Text
				TamanhoComando = 7 + LenCodigoImpressao
				
			ElseIf Opt_CodBarrasCode39.Checked = True Then
				
				cmdTextoImpressao = cmdCODE39 & Chr(PosicaoCodNumerico) & Chr(LenCodigoImpressao) & TXT_Impressao.Text
				TamanhoComando = 7 + LenCodigoImpressao
				
			ElseIf Opt_CodBarrasEAN8.Checked = True Then
				
				' EAN-8 and EAN-13 send no length byte, which is why their count uses 6 where the
				' other barcode types use 7.
				cmdTextoImpressao = cmdEAN8 & Chr(PosicaoCodNumerico) & TXT_Impressao.Text
				TamanhoComando = 6 + LenCodigoImpressao
				
			ElseIf Opt_CodBarrasEAN13.Checked = True Then
				
				cmdTextoImpressao = cmdEAN13 & Chr(PosicaoCodNumerico) & TXT_Impressao.Text
				TamanhoComando = 6 + LenCodigoImpressao
				
			ElseIf Opt_CodBarrasCode128.Checked = True Then
				
				cmdTextoImpressao = cmdCode128 & Chr(PosicaoCodNumerico) & Chr(LenCodigoImpressao) & TXT_Impressao.Text
				TamanhoComando = 7 + LenCodigoImpressao
				
			End If
			
			'Parametros para enviar cmdQrCode
		ElseIf Opt_CodBarrasQRCode.Checked = True Then
			
			C = Chr(27) & "(k"
			
			'Comando QRCode_ECC
			LCmdQRCode_Prefixo = 3
			' Maps list positions 0 to 2 to the ASCII digits "0" to "2"; any other index,
			' including -1 when nothing is selected, gives "3".
			If cmb_ECC_Escolhido.SelectedIndex = 0 Then
				Ecc = Asc("0")
			ElseIf cmb_ECC_Escolhido.SelectedIndex = 1 Then
				Ecc = Asc("1")
			ElseIf cmb_ECC_Escolhido.SelectedIndex = 2 Then
				Ecc = Asc("2")
			Else
				Ecc = Asc("3")
			End If
			CMDQrcode_ECC = C & Chr(3) & vbNullChar & "1E" & Chr(Ecc)
			' LCmdQRCode_ECC, LCmdQRcode_Larg and LCmdQRCode_Executar are all 8, and
			' LCmdQRCode_Bufferzip is 8 + StrQRCode_Tam. The total of 32 + StrQRCode_Tam matches
			' the four commands only while StrQRCode_Tam is the length of StrQRCode_Dados.
			LCmdQRCode_ECC = LCmdQRCode_Prefixo + 5
			
			'Comando Qrcode_Largura
			If Val(Edit_QRCode_Larg.Text) < 1 Or Val(Edit_QRCode_Larg.Text) > 19 Then
				' An out-of-range width sends nothing: the guidance text replaces the print field
				' and the function returns False.
				TXT_Impressao.Text = "Largura máx: 19 (bobinas de 76/80/57mm). Para boa impressão e leitura, sugere-se largura 2 ou 3."
				
				GoTo FimTeste
			Else
				QRCode_Larg = CByte(Val(Edit_QRCode_Larg.Text))
			End If
			CMDQrcode_Largura = C & Chr(3) & vbNullChar & "1C" & Chr(QRCode_Larg)
			LCmdQRcode_Larg = LCmdQRCode_Prefixo + 5
			
			'comando QRCode_Bufferzip
			PH = CByte(Fix((StrQRCode_Tam + 3) / 256))
			PL = CByte((StrQRCode_Tam + 3) Mod 256)
			CMDQrcode_Bufferzip = C & Chr(PL) & Chr(PH) & "1P0" & StrQRCode_Dados
			LCmdQRCode_Bufferzip = LCmdQRCode_Prefixo + 5 + StrQRCode_Tam
			CMDQrcode_Executar = C & Chr(3) & vbNullChar & "1Q0"
			LCmdQRCode_Executar = LCmdQRCode_Prefixo + 5
			
			'Envia Comando para Pinter
			cmdQRCode = CMDQrcode_ECC & CMDQrcode_Largura & CMDQrcode_Bufferzip & CMDQrcode_Executar
			' The four commands must go in this order: error level and module width are set before
			' the data is stored and printed.
			TamCmdQRCode = LCmdQRCode_ECC + LCmdQRcode_Larg + LCmdQRCode_Bufferzip + LCmdQRCode_Executar
			cmdTextoImpressao = cmdQRCode
			TamanhoComando = TamCmdQRCode
			
		ElseIf Opt_CupomSimples.Checked = True Then
			
			' N lines give "Linha 1" through "Linha N", each followed by LF; with 3 lines the
			' string is 3 × 8 = 24 characters. An empty or zero count sends an empty command.
			For I = 1 To Val(Edit_NLinhas.Text)
				
				cmdTextoImpressao = cmdTextoImpressao & "Linha " & I & vbLf
				
			Next
			
			' The count comes from the string length, since every character here is one byte.
			TamanhoComando = Len(cmdTextoImpressao)
			
		ElseIf Opt_ImprimirDeArquivo.Checked = True Then
			
			If FileListBox.FileName = "" Then
				
				MsgBox("FALHA: [Imprime_Cupom()] - Selecione um arquivo.")
				
				GoTo FimTeste
				
			Else
				
				NomeArquivo = FileListBox.Path & "\" & FileListBox.FileName
				
				' ImprimeDeArquivo sends the file itself, so this branch skips the final
				' EscreverNaPorta and the empty cmdTextoImpressao is never sent.
				If Not ImprimeDeArquivo(NomeArquivo) Then
					GoTo FimTeste
				End If
				
				Imprime_Cupom = True
				GoTo FimTeste
			End If
			
		Else
			
			Call ExibeMsgErro("Escolha um tipo de impressão.")
			GoTo FimTeste
			
		End If
		
		' This is the single send for the text, barcode, QR and line branches; AguardarQtosMs is
		' passed through unchanged.
		If EscreverNaPorta(cmdTextoImpressao, TamanhoComando, AguardarQtosMs) = False Then
			GoTo FimTeste
		End If
		
		Imprime_Cupom = True
		
FimTeste: 
		
	End Function
	
	''' <summary>
	''' Sends the chosen file to the printer, in one call or in blocks of TamBlocosLeituraArq. It
	''' stops at the first failed send and returns False. File number 1 is always closed in Finally.
	''' </summary>
	Private Function ImprimeDeArquivo(ByVal NomeArq As String) As Boolean
		
		Dim DadosArquivo As String
		Dim totalfile As Long
		Dim totaldiff As Long
		Dim nBytesRead As Long
		Dim nBytesWrite As Long
		
		
		' With the no-blocks option, the whole file is read into one string and sent with LOF as
		' its byte count.
		If chSemBlocos.Checked = True Then
			ImprimeDeArquivo = True
			
			' The path is rebuilt from the file list box, replacing the argument's value.
			NomeArq = FileListBox.Path & "\" & FileListBox.FileName
			
			' File number 1 is hard-coded; LockRead keeps other readers out while the file is
			' open.
			FileOpen(1, NomeArq, OpenMode.Binary, OpenAccess.Read, OpenShare.LockRead)
			Try
				
				totalfile = LOF(1)
				
				DadosArquivo = InputString(1, totalfile)
				
				If Not EscreverNaPorta(DadosArquivo, totalfile, AguardarQtosMs) Then
					ImprimeDeArquivo = False
				End If
				
			Finally
				FileClose(1)
			End Try
			
		Else
			' Inicializa
			ImprimeDeArquivo = True
			
			' Open File for read
			NomeArq = FileListBox.Path & "\" & FileListBox.FileName
			FileOpen(1, NomeArq, OpenMode.Binary, OpenAccess.Read, OpenShare.LockRead)
			Try
				
				' totaldiff holds the file position after the last successful send, so Loc minus
				' it is the size of the block just read.
				totaldiff = 0
				Do
					' read 3K file block, or what is left of the file: reading past its end is an error
					DadosArquivo = InputString(1, Math.Min(TamBlocosLeituraArq, LOF(1) - Loc(1)))
					' read till current file pointer
					nBytesRead = Loc(1)
					' Example with 3072-byte blocks and a 7000-byte file: Loc goes 3072, 6144,
					' 7000, so the blocks sent are 3072, 3072 and 856 bytes.
					nBytesWrite = nBytesRead - totaldiff
					
					If Not EscreverNaPorta(DadosArquivo, nBytesWrite, AguardarQtosMs) Then
						
						ImprimeDeArquivo = False
						Exit Do
						
					End If
					
					' This is advanced only after a successful send; a failure leaves the loop
					' first.
					totaldiff = nBytesRead
					
					' The loop ends after the block that reaches the end of the file is sent.
					If EOF(1) = True Then
						Exit Do
					End If
					
				Loop
				
			Finally
				FileClose(1)
			End Try
			
		End If
		
	End Function
	
	Private Function Corta_Papel() As Boolean
		
		' Sends the prepared cut command with its stored length and returns the send result.
		Corta_Papel = EscreverNaPorta(cmdCortePapel, Tam_cmdCortePapel, AguardarQtosMs)
		
	End Function
	
	Private Function PulsoDeGaveta() As Boolean
		
		' Sends the prepared drawer-pulse command with its stored length and returns the send
		' result.
		PulsoDeGaveta = EscreverNaPorta(cmdPulsoGaveta, Tam_cmdPulsoGaveta, AguardarQtosMs)
		
	End Function
	
	''' <summary>
	''' Red text on white marks errors; the other message routines differ only in their QBColor
	''' pair: black on light green, light blue on white, and black on yellow.
	''' </summary>
	Private Sub ExibeMsgErro(ByRef msg As String)
		
		TXT_Mensagem.ForeColor = System.Drawing.ColorTranslator.FromOle(QBColor(4))
		TXT_Mensagem.BackColor = System.Drawing.ColorTranslator.FromOle(QBColor(15))
		TXT_Mensagem.Text = msg
		
		' DoEvents repaints the message box before the caller goes on to blocking port work.
		Application.DoEvents()
		
	End Sub
	
	Private Sub ExibeMsgAguarde(ByRef msg As String)
		
		TXT_Mensagem.ForeColor = System.Drawing.ColorTranslator.FromOle(QBColor(0))
		TXT_Mensagem.BackColor = System.Drawing.ColorTranslator.FromOle(QBColor(10))
		TXT_Mensagem.Text = msg
		Application.DoEvents()
		
	End Sub
	
	Private Sub ExibeMsgConclusao(ByRef msg As String)
		
		TXT_Mensagem.ForeColor = System.Drawing.ColorTranslator.FromOle(QBColor(9))
		TXT_Mensagem.BackColor = System.Drawing.ColorTranslator.FromOle(QBColor(15))
		TXT_Mensagem.Text = msg
		Application.DoEvents()
		
	End Sub
	
	Private Sub ExibeMsgAcao(ByRef msg As String)
		
		TXT_Mensagem.ForeColor = System.Drawing.ColorTranslator.FromOle(QBColor(0))
		TXT_Mensagem.BackColor = System.Drawing.ColorTranslator.FromOle(QBColor(14))
		TXT_Mensagem.Text = msg
		Application.DoEvents()
		
	End Sub
	
	Private Sub Dirlistbox_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Dirlistbox.Change
		
		' Keeps the file list showing the folder picked in the directory list.
		FileListBox.Path = Dirlistbox.Path
		
	End Sub
	
	
	Private Sub FileListBox_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles FileListBox.SelectedIndexChanged
		
		' Shows the selected file name; Imprime_Cupom reads the same FileListBox selection.
		lbl_NomeArquivo.Text = FileListBox.FileName
		
	End Sub
	
	Private Sub frm_Principal_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
		
	End Sub
	
	
	Private Sub frm_Principal_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		' The interface type comes from the first three characters of PortaComunicacao. An
		' unrecognized prefix shows an error and exits before the defaults are set and
		' InitVariavelCmd runs.
		If Mid(PortaComunicacao, 1, 3) = "COM" Then
			
			Opt_PortaSerial.Checked = True
			
		ElseIf Mid(PortaComunicacao, 1, 3) = "LPT" Then
			
			Opt_PortaParalela.Checked = True
			
		ElseIf Mid(PortaComunicacao, 1, 3) = "USB" Then
			
			Opt_PortaUSB.Checked = True
			
		Else
			
			Call ExibeMsgErro("Escolha a interface de comunicação.")
			Exit Sub
			
		End If
		
		' The defaults are list positions, so they depend on the order of items in each combo box.
		cmb_PortaSerial.SelectedIndex = 0
		cmb_Velocidade.SelectedIndex = 3
		cmb_Paridade.SelectedIndex = 2
		cmb_BitDados.SelectedIndex = 0
		cmb_BitParada.SelectedIndex = 0
		cmb_ControlFluxo.SelectedIndex = 1
		cmb_PortaParalela.SelectedIndex = 0
		NumBytesEnviados = 0
		
		boPortaAberta = False
		
		' These constants are used as list indexes and must match the order of the log combo
		' items.
		cmb_CamadaLOG.SelectedIndex = CAMADA_TODAS
		cmb_NivelDepuracaoLOG.SelectedIndex = MECAF_NIVELMSG_MAXIMO
		
		' inicializa timeouts
		txt_TimeoutRX.Text = CStr(ValorTimeOutRX)
		txt_TimeoutTX.Text = CStr(ValorTimeOutTX)
		
		
		' Abre porta de acordo com o que foi selecionado no administrador
		' Port settings are locked only when the port actually opened.
		If AbrirPorta() = True Then
			Call DesabilitaBotoesPortaComunicacao()
		End If
		
		' Runs even when the port failed to open, as long as the interface prefix was recognized.
		Call InitVariavelCmd()
		
	End Sub
	
	
	Private Sub frm_Principal_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		
		' The port is closed only if it was marked open.
		If boPortaAberta = True Then
			
			Call ExibeMsgAcao("Fechando a porta...")
			
			Call FecharPorta()
			
		End If
		
	End Sub
	
	
	''' <summary>
	''' HabilitaBotoes and DesabilitaBotoes toggle the same ten buttons, including the exit button.
	''' </summary>
	Private Sub HabilitaBotoes()
		
		
		bt_TratamentoCompleto.Enabled = True
		bt_VerificaStatus.Enabled = True
		bt_PreparaImpressao.Enabled = True
		bt_ImprimeCupom.Enabled = True
		bt_AguardaImpressao.Enabled = True
		bt_AcionaGuilhotina.Enabled = True
		bt_AbreGaveta.Enabled = True
		bt_SolicitaStatusPapel.Enabled = True
		bt_SolicitaStatusGenerico.Enabled = True
		bt_Sair.Enabled = True
	End Sub
	
	
	Private Sub DesabilitaBotoes()
		
		
		bt_TratamentoCompleto.Enabled = False
		bt_VerificaStatus.Enabled = False
		bt_PreparaImpressao.Enabled = False
		bt_ImprimeCupom.Enabled = False
		bt_AguardaImpressao.Enabled = False
		bt_AcionaGuilhotina.Enabled = False
		bt_AbreGaveta.Enabled = False
		bt_SolicitaStatusPapel.Enabled = False
		bt_SolicitaStatusGenerico.Enabled = False
		bt_Sair.Enabled = False
	End Sub
	
	
	''' <summary>
	''' The Open and Close buttons are always left in opposite states, here and in every other port
	''' enable/disable pair below.
	''' </summary>
	Private Sub DesabilitaBotoesPortaComunicacao()
		
		Opt_PortaSerial.Enabled = False
		Opt_PortaParalela.Enabled = False
		Opt_PortaUSB.Enabled = False
		cmb_Velocidade.Enabled = False
		cmb_Paridade.Enabled = False
		cmb_BitDados.Enabled = False
		cmb_BitParada.Enabled = False
		cmb_ControlFluxo.Enabled = False
		cmb_PortaSerial.Enabled = False
		cmb_PortaParalela.Enabled = False
		bt_AbrirPorta.Enabled = False
		bt_FecharPorta.Enabled = True
		
	End Sub
	
	
	Private Sub HabilitaBotoesPortaComunicacao()
		
		Opt_PortaSerial.Enabled = True
		Opt_PortaParalela.Enabled = True
		Opt_PortaUSB.Enabled = True
		cmb_Velocidade.Enabled = True
		cmb_Paridade.Enabled = True
		cmb_BitDados.Enabled = True
		cmb_BitParada.Enabled = True
		cmb_ControlFluxo.Enabled = True
		cmb_PortaSerial.Enabled = True
		cmb_PortaParalela.Enabled = True
		bt_AbrirPorta.Enabled = True
		bt_FecharPorta.Enabled = False
		
	End Sub
	
	
	''' <summary>
	''' USB needs no settings, so only the Open and Close buttons change.
	''' </summary>
	Private Sub DesabilitaBotoesPortaComunicacaoUSB()
		
		bt_AbrirPorta.Enabled = False
		bt_FecharPorta.Enabled = True
		
	End Sub
	
	
	Private Sub HabilitaBotoesPortaComunicacaoUSB()
		
		bt_AbrirPorta.Enabled = True
		bt_FecharPorta.Enabled = False
		
	End Sub
	
	
	''' <summary>
	''' The parallel variant locks only the port selector and the Open/Close buttons.
	''' </summary>
	Private Sub DesabilitaBotoesPortaComunicacaoParalela()
		
		cmb_PortaParalela.Enabled = False
		bt_AbrirPorta.Enabled = False
		bt_FecharPorta.Enabled = True
		
	End Sub
	
	
	Private Sub HabilitaBotoesPortaComunicacaoParalela()
		
		cmb_PortaParalela.Enabled = True
		bt_AbrirPorta.Enabled = True
		bt_FecharPorta.Enabled = False
		
	End Sub
	
	
	''' <summary>
	''' The serial variant locks the line settings but leaves the interface option buttons alone.
	''' </summary>
	Private Sub DesabilitaBotoesPortaComunicacaoSerial()
		
		cmb_Velocidade.Enabled = False
		cmb_Paridade.Enabled = False
		cmb_BitDados.Enabled = False
		cmb_BitParada.Enabled = False
		cmb_ControlFluxo.Enabled = False
		cmb_PortaSerial.Enabled = False
		bt_AbrirPorta.Enabled = False
		bt_FecharPorta.Enabled = True
		
	End Sub
	
	
	Private Sub HabilitaBotoesPortaComunicacaoSerial()
		
		cmb_Velocidade.Enabled = True
		cmb_Paridade.Enabled = True
		cmb_BitDados.Enabled = True
		cmb_BitParada.Enabled = True
		cmb_ControlFluxo.Enabled = True
		cmb_PortaSerial.Enabled = True
		bt_AbrirPorta.Enabled = True
		bt_FecharPorta.Enabled = False
		
	End Sub
	
	
	''' <summary>
	''' The log level and layer can be changed only while logging is off, as the Activate and
	''' Deactivate buttons show.
	''' </summary>
	Private Sub HabilitaBotoesLOG()
		
		cmb_CamadaLOG.Enabled = True
		cmb_NivelDepuracaoLOG.Enabled = True
		bt_AtivarLOG.Enabled = True
		bt_DesativarLOG.Enabled = False
		
	End Sub
	
	
	Private Sub DesabilitaBotoesLOG()
		
		cmb_CamadaLOG.Enabled = False
		cmb_NivelDepuracaoLOG.Enabled = False
		bt_AtivarLOG.Enabled = False
		bt_DesativarLOG.Enabled = True
		
	End Sub
	
	
	''' <summary>
	''' Enables only the controls of the selected print type and loads sample content. It relies on
	''' DesabilitaItemImpressao having disabled the others first.
	''' </summary>
	Private Sub HabilitaItemImpressao()
		
		If Opt_CupomSimples.Checked = True Then
			
			Edit_NLinhas.Enabled = True
			TXT_Impressao.Text = "IMPRIME LINHA"
			
		ElseIf Opt_CupomComAtributos.Checked = True Then
			
			Chk_Negrito.Enabled = True
			Chk_Italico.Enabled = True
			Chk_Sublinhado.Enabled = True
			Chk_Expandido.Enabled = True
			Chk_Condensado.Enabled = True
			Chk_TodosAtributos.Enabled = True
			TXT_Impressao.Enabled = True
			TXT_Impressao.Text = "TEXTO DE EXEMPLO"
			' Attribute text is limited to 50 characters.
			TXT_Impressao.MaxLength = 50
			
		ElseIf Opt_CodigoDeBarras.Checked = True Then
			
			Chk_CodAcima.Enabled = True
			Chk_CodAbaixo.Enabled = True
			' The first barcode type is preselected, so an Imprime_Cupom barcode branch is always
			' chosen.
			Opt_CodBarras2de5.Checked = True
			Opt_CodBarras2de5.Enabled = True
			Opt_CodBarrasCode39.Enabled = True
			Opt_CodBarrasEAN8.Enabled = True
			Opt_CodBarrasEAN13.Enabled = True
			Opt_CodBarrasCode128.Enabled = True
			TXT_Impressao.Enabled = True
			TXT_Impressao.Text = "1234567890"
			
		ElseIf Opt_CodBarrasQRCode.Checked = True Then
			
			cmb_ECC_Escolhido.Enabled = True
			Edit_QRCode_Larg.Enabled = True
			TXT_Impressao.Enabled = True
			' The QR data is shown in the print field, but Imprime_Cupom sends StrQRCode_Dados,
			' not the field's text.
			TXT_Impressao.Text = StrQRCode_Dados
			
		ElseIf Opt_ImprimirDeArquivo.Checked = True Then
			Group_EscolheArquivo.Enabled = True
			Drivelistbox.Enabled = True
			Dirlistbox.Enabled = True
			FileListBox.Enabled = True
			lbl_NomeArquivo.Enabled = True
			
		End If
		
	End Sub
	
	
	''' <summary>
	''' Resets every print-type control: checkboxes are cleared as well as disabled, and the print
	''' field font loses its bold, italic and underline styles.
	''' </summary>
	Private Sub DesabilitaItemImpressao()
		
		Chk_CodAbaixo.Enabled = False
		Chk_CodAbaixo.CheckState = System.Windows.Forms.CheckState.Unchecked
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
		Chk_TodosAtributos.Enabled = False
		Chk_TodosAtributos.CheckState = System.Windows.Forms.CheckState.Unchecked
		
		Chk_CodAcima.Enabled = False
		Chk_CodAcima.CheckState = System.Windows.Forms.CheckState.Unchecked
		Opt_CodBarras2de5.Enabled = False
		Opt_CodBarrasCode39.Enabled = False
		Opt_CodBarrasEAN8.Enabled = False
		Opt_CodBarrasEAN13.Enabled = False
		Opt_CodBarrasCode128.Enabled = False
		cmb_ECC_Escolhido.Enabled = False
		Edit_QRCode_Larg.Enabled = False
		Edit_NLinhas.Enabled = False
		TXT_Impressao.Enabled = False
		TXT_Impressao.Font = VB6.FontChangeBold(TXT_Impressao.Font, False)
		TXT_Impressao.Font = VB6.FontChangeItalic(TXT_Impressao.Font, False)
		TXT_Impressao.Font = VB6.FontChangeUnderline(TXT_Impressao.Font, False)
		Group_EscolheArquivo.Enabled = False
		Drivelistbox.Enabled = False
		Dirlistbox.Enabled = False
		FileListBox.Enabled = False
		lbl_NomeArquivo.Enabled = False
		
	End Sub
End Class
