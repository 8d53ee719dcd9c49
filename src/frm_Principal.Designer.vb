Friend Partial Class frm_Principal
	Inherits System.Windows.Forms.Form
#Region "Código gerado pelo Windows Form Designer "
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents lbl_StatusDoDispositivo As System.Windows.Forms.Label
	Public WithEvents Frame4 As System.Windows.Forms.GroupBox
	Public WithEvents bt_SolicitaStatusGenerico As System.Windows.Forms.Button
	Public WithEvents chk_StatusGenericoAutomatico As System.Windows.Forms.CheckBox
	Public WithEvents chk_StatusGenericoSempre1 As System.Windows.Forms.CheckBox
	Public WithEvents chk_StatusGenericoSempre0 As System.Windows.Forms.CheckBox
	Public WithEvents chk_FalhaInterna As System.Windows.Forms.CheckBox
	Public WithEvents chk_BufferRecepcaoVazio As System.Windows.Forms.CheckBox
	Public WithEvents chk_BufferRecepcaoCheio As System.Windows.Forms.CheckBox
	Public WithEvents chk_SensorGaveta As System.Windows.Forms.CheckBox
	Public WithEvents chk_TampaAberta As System.Windows.Forms.CheckBox
	Public WithEvents lbl_StatusTipoGenerico As System.Windows.Forms.Label
	Public WithEvents Label10 As System.Windows.Forms.Label
	Public WithEvents Frame3 As System.Windows.Forms.GroupBox
	Public WithEvents Opt_PortaUSB As System.Windows.Forms.RadioButton
	Public WithEvents cmb_PortaParalela As System.Windows.Forms.ComboBox
	Public WithEvents cmb_PortaSerial As System.Windows.Forms.ComboBox
	Public WithEvents bt_FecharPorta As System.Windows.Forms.Button
	Public WithEvents bt_AbrirPorta As System.Windows.Forms.Button
	Public WithEvents cmb_ControlFluxo As System.Windows.Forms.ComboBox
	Public WithEvents cmb_BitParada As System.Windows.Forms.ComboBox
	Public WithEvents cmb_BitDados As System.Windows.Forms.ComboBox
	Public WithEvents cmb_Paridade As System.Windows.Forms.ComboBox
	Public WithEvents cmb_Velocidade As System.Windows.Forms.ComboBox
	Public WithEvents Opt_PortaSerial As System.Windows.Forms.RadioButton
	Public WithEvents Opt_PortaParalela As System.Windows.Forms.RadioButton
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents txt_TimeoutTX As System.Windows.Forms.TextBox
	Public WithEvents txt_TimeoutRX As System.Windows.Forms.TextBox
	Public WithEvents bt_ConfiguraTimeoutRXTX As System.Windows.Forms.Button
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents Frame6 As System.Windows.Forms.GroupBox
	Public WithEvents Chk_TodosAtributos As System.Windows.Forms.CheckBox
	Public WithEvents Chk_Condensado As System.Windows.Forms.CheckBox
	Public WithEvents Chk_Expandido As System.Windows.Forms.CheckBox
	Public WithEvents Chk_Sublinhado As System.Windows.Forms.CheckBox
	Public WithEvents Chk_Italico As System.Windows.Forms.CheckBox
	Public WithEvents Chk_Negrito As System.Windows.Forms.CheckBox
	Public WithEvents Frame11 As System.Windows.Forms.GroupBox
	Public WithEvents Opt_ImprimirDeArquivo As System.Windows.Forms.RadioButton
	Public WithEvents Edit_QRCode_Larg As System.Windows.Forms.TextBox
	Public WithEvents cmb_ECC_Escolhido As System.Windows.Forms.ComboBox
	Public WithEvents Label11 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Frame9 As System.Windows.Forms.GroupBox
	Public WithEvents Opt_CodBarrasQRCode As System.Windows.Forms.RadioButton
	Public WithEvents Opt_CodigoDeBarras As System.Windows.Forms.RadioButton
	Public WithEvents Opt_CodBarrasCode128 As System.Windows.Forms.RadioButton
	Public WithEvents Chk_CodAbaixo As System.Windows.Forms.CheckBox
	Public WithEvents Chk_CodAcima As System.Windows.Forms.CheckBox
	Public WithEvents Opt_CodBarrasEAN13 As System.Windows.Forms.RadioButton
	Public WithEvents Opt_CodBarrasEAN8 As System.Windows.Forms.RadioButton
	Public WithEvents Opt_CodBarrasCode39 As System.Windows.Forms.RadioButton
	Public WithEvents Opt_CodBarras2de5 As System.Windows.Forms.RadioButton
	Public WithEvents Frame8 As System.Windows.Forms.GroupBox
	'Required by the Windows Form Designer
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.Frame1 = New System.Windows.Forms.GroupBox()
		Me.Opt_PortaSerial = New System.Windows.Forms.RadioButton()
		Me.Opt_PortaParalela = New System.Windows.Forms.RadioButton()
		Me.Opt_PortaUSB = New System.Windows.Forms.RadioButton()
		Me.cmb_PortaSerial = New System.Windows.Forms.ComboBox()
		Me.cmb_Velocidade = New System.Windows.Forms.ComboBox()
		Me.cmb_Paridade = New System.Windows.Forms.ComboBox()
		Me.cmb_BitDados = New System.Windows.Forms.ComboBox()
		Me.cmb_BitParada = New System.Windows.Forms.ComboBox()
		Me.cmb_ControlFluxo = New System.Windows.Forms.ComboBox()
		Me.Label13 = New System.Windows.Forms.Label()
		Me.cmb_PortaParalela = New System.Windows.Forms.ComboBox()
		Me.bt_AbrirPorta = New System.Windows.Forms.Button()
		Me.bt_FecharPorta = New System.Windows.Forms.Button()
		Me.Frame6 = New System.Windows.Forms.GroupBox()
		Me.Label7 = New System.Windows.Forms.Label()
		Me.txt_TimeoutRX = New System.Windows.Forms.TextBox()
		Me.Label8 = New System.Windows.Forms.Label()
		Me.txt_TimeoutTX = New System.Windows.Forms.TextBox()
		Me.bt_ConfiguraTimeoutRXTX = New System.Windows.Forms.Button()
		Me.Frame10 = New System.Windows.Forms.GroupBox()
		Me.Label5 = New System.Windows.Forms.Label()
		Me.cmb_CamadaLOG = New System.Windows.Forms.ComboBox()
		Me.Label6 = New System.Windows.Forms.Label()
		Me.cmb_NivelDepuracaoLOG = New System.Windows.Forms.ComboBox()
		Me.bt_AtivarLOG = New System.Windows.Forms.Button()
		Me.bt_DesativarLOG = New System.Windows.Forms.Button()
		Me.Frame4 = New System.Windows.Forms.GroupBox()
		Me.bt_StatusDoDispositivo = New System.Windows.Forms.Button()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.lbl_StatusDoDispositivo = New System.Windows.Forms.Label()
		Me.chk_OnLine = New System.Windows.Forms.CheckBox()
		Me.chk_ComErro = New System.Windows.Forms.CheckBox()
		Me.chk_Busy = New System.Windows.Forms.CheckBox()
		Me.chk_SemPapel = New System.Windows.Forms.CheckBox()
		Me.Frame5 = New System.Windows.Forms.GroupBox()
		Me.bt_TratamentoCompleto = New System.Windows.Forms.Button()
		Me.bt_VerificaStatus = New System.Windows.Forms.Button()
		Me.bt_PreparaImpressao = New System.Windows.Forms.Button()
		Me.bt_ImprimeCupom = New System.Windows.Forms.Button()
		Me.bt_AguardaImpressao = New System.Windows.Forms.Button()
		Me.bt_AcionaGuilhotina = New System.Windows.Forms.Button()
		Me.bt_AbreGaveta = New System.Windows.Forms.Button()
		Me.bt_Sair = New System.Windows.Forms.Button()
		Me.Frame2 = New System.Windows.Forms.GroupBox()
		Me.bt_SolicitaStatusPapel = New System.Windows.Forms.Button()
		Me.Label9 = New System.Windows.Forms.Label()
		Me.lbl_StatusTipoPapel = New System.Windows.Forms.Label()
		Me.chk_StatusPoucoPapel = New System.Windows.Forms.CheckBox()
		Me.chk_StatusFimPapel = New System.Windows.Forms.CheckBox()
		Me.chk_CabecaLevantada = New System.Windows.Forms.CheckBox()
		Me.chk_TemperaturaAcima = New System.Windows.Forms.CheckBox()
		Me.chk_TensaoVH = New System.Windows.Forms.CheckBox()
		Me.chk_StatusPapelSempre1 = New System.Windows.Forms.CheckBox()
		Me.chk_StatusPapelSempre0 = New System.Windows.Forms.CheckBox()
		Me.chk_StatusPapelAutomatico = New System.Windows.Forms.CheckBox()
		Me.Frame3 = New System.Windows.Forms.GroupBox()
		Me.bt_SolicitaStatusGenerico = New System.Windows.Forms.Button()
		Me.Label10 = New System.Windows.Forms.Label()
		Me.lbl_StatusTipoGenerico = New System.Windows.Forms.Label()
		Me.chk_TampaAberta = New System.Windows.Forms.CheckBox()
		Me.chk_SensorGaveta = New System.Windows.Forms.CheckBox()
		Me.chk_BufferRecepcaoCheio = New System.Windows.Forms.CheckBox()
		Me.chk_BufferRecepcaoVazio = New System.Windows.Forms.CheckBox()
		Me.chk_FalhaInterna = New System.Windows.Forms.CheckBox()
		Me.chk_StatusGenericoSempre0 = New System.Windows.Forms.CheckBox()
		Me.chk_StatusGenericoSempre1 = New System.Windows.Forms.CheckBox()
		Me.chk_StatusGenericoAutomatico = New System.Windows.Forms.CheckBox()
		Me.Frame7 = New System.Windows.Forms.GroupBox()
		Me.Opt_CupomSimples = New System.Windows.Forms.RadioButton()
		Me.Opt_CupomComAtributos = New System.Windows.Forms.RadioButton()
		Me.Opt_CodigoDeBarras = New System.Windows.Forms.RadioButton()
		Me.Opt_CodBarrasQRCode = New System.Windows.Forms.RadioButton()
		Me.Opt_ImprimirDeArquivo = New System.Windows.Forms.RadioButton()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.Edit_NLinhas = New System.Windows.Forms.TextBox()
		Me.TXT_Impressao = New System.Windows.Forms.TextBox()
		Me.Frame11 = New System.Windows.Forms.GroupBox()
		Me.Chk_Negrito = New System.Windows.Forms.CheckBox()
		Me.Chk_Italico = New System.Windows.Forms.CheckBox()
		Me.Chk_Sublinhado = New System.Windows.Forms.CheckBox()
		Me.Chk_Expandido = New System.Windows.Forms.CheckBox()
		Me.Chk_Condensado = New System.Windows.Forms.CheckBox()
		Me.Chk_TodosAtributos = New System.Windows.Forms.CheckBox()
		Me.Frame8 = New System.Windows.Forms.GroupBox()
		Me.Opt_CodBarras2de5 = New System.Windows.Forms.RadioButton()
		Me.Opt_CodBarrasCode39 = New System.Windows.Forms.RadioButton()
		Me.Opt_CodBarrasEAN8 = New System.Windows.Forms.RadioButton()
		Me.Opt_CodBarrasEAN13 = New System.Windows.Forms.RadioButton()
		Me.Opt_CodBarrasCode128 = New System.Windows.Forms.RadioButton()
		Me.Chk_CodAcima = New System.Windows.Forms.CheckBox()
		Me.Chk_CodAbaixo = New System.Windows.Forms.CheckBox()
		Me.Frame9 = New System.Windows.Forms.GroupBox()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.cmb_ECC_Escolhido = New System.Windows.Forms.ComboBox()
		Me.Label11 = New System.Windows.Forms.Label()
		Me.Edit_QRCode_Larg = New System.Windows.Forms.TextBox()
		Me.Group_EscolheArquivo = New System.Windows.Forms.GroupBox()
		Me.Drivelistbox = New Microsoft.VisualBasic.Compatibility.VB6.DriveListBox()
		Me.Dirlistbox = New Microsoft.VisualBasic.Compatibility.VB6.DirListBox()
		Me.FileListBox = New Microsoft.VisualBasic.Compatibility.VB6.FileListBox()
		Me.Label12 = New System.Windows.Forms.Label()
		Me.lbl_NomeArquivo = New System.Windows.Forms.Label()
		Me.chSemBlocos = New System.Windows.Forms.CheckBox()
		Me.TXT_Mensagem = New System.Windows.Forms.Label()
		Me.Frame1.SuspendLayout()
		Me.Frame6.SuspendLayout()
		Me.Frame10.SuspendLayout()
		Me.Frame4.SuspendLayout()
		Me.Frame5.SuspendLayout()
		Me.Frame2.SuspendLayout()
		Me.Frame3.SuspendLayout()
		Me.Frame7.SuspendLayout()
		Me.Frame11.SuspendLayout()
		Me.Frame8.SuspendLayout()
		Me.Frame9.SuspendLayout()
		Me.Group_EscolheArquivo.SuspendLayout()
		Me.SuspendLayout()
		Me.Frame1.Controls.Add(Me.Opt_PortaSerial)
		Me.Frame1.Controls.Add(Me.Opt_PortaParalela)
		Me.Frame1.Controls.Add(Me.Opt_PortaUSB)
		Me.Frame1.Controls.Add(Me.cmb_PortaSerial)
		Me.Frame1.Controls.Add(Me.cmb_Velocidade)
		Me.Frame1.Controls.Add(Me.cmb_Paridade)
		Me.Frame1.Controls.Add(Me.cmb_BitDados)
		Me.Frame1.Controls.Add(Me.cmb_BitParada)
		Me.Frame1.Controls.Add(Me.cmb_ControlFluxo)
		Me.Frame1.Controls.Add(Me.Label13)
		Me.Frame1.Controls.Add(Me.cmb_PortaParalela)
		Me.Frame1.Controls.Add(Me.bt_AbrirPorta)
		Me.Frame1.Controls.Add(Me.bt_FecharPorta)
		Me.Frame1.Location = New System.Drawing.Point(8, 8)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Size = New System.Drawing.Size(330, 185)
		Me.Frame1.Text = "Porta de Comunicação"
		Me.Opt_PortaSerial.Location = New System.Drawing.Point(10, 20)
		Me.Opt_PortaSerial.Name = "Opt_PortaSerial"
		Me.Opt_PortaSerial.Size = New System.Drawing.Size(100, 22)
		Me.Opt_PortaSerial.Text = "Serial"
		Me.Opt_PortaParalela.Location = New System.Drawing.Point(110, 20)
		Me.Opt_PortaParalela.Name = "Opt_PortaParalela"
		Me.Opt_PortaParalela.Size = New System.Drawing.Size(100, 22)
		Me.Opt_PortaParalela.Text = "Paralela"
		Me.Opt_PortaUSB.Location = New System.Drawing.Point(220, 20)
		Me.Opt_PortaUSB.Name = "Opt_PortaUSB"
		Me.Opt_PortaUSB.Size = New System.Drawing.Size(100, 22)
		Me.Opt_PortaUSB.Text = "USB"
		Me.cmb_PortaSerial.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmb_PortaSerial.Items.AddRange(New Object() {"COM1", "COM2", "COM3", "COM4", "COM5", "COM6", "COM7", "COM8"})
		Me.cmb_PortaSerial.Location = New System.Drawing.Point(10, 50)
		Me.cmb_PortaSerial.Name = "cmb_PortaSerial"
		Me.cmb_PortaSerial.Size = New System.Drawing.Size(100, 21)
		Me.cmb_Velocidade.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmb_Velocidade.Items.AddRange(New Object() {"9600", "19200", "38400", "57600", "115200"})
		Me.cmb_Velocidade.Location = New System.Drawing.Point(120, 50)
		Me.cmb_Velocidade.Name = "cmb_Velocidade"
		Me.cmb_Velocidade.Size = New System.Drawing.Size(100, 21)
		Me.cmb_Paridade.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmb_Paridade.Items.AddRange(New Object() {"Par", "Ímpar", "Nenhuma"})
		Me.cmb_Paridade.Location = New System.Drawing.Point(230, 50)
		Me.cmb_Paridade.Name = "cmb_Paridade"
		Me.cmb_Paridade.Size = New System.Drawing.Size(90, 21)
		Me.cmb_BitDados.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmb_BitDados.Items.AddRange(New Object() {"8", "7"})
		Me.cmb_BitDados.Location = New System.Drawing.Point(10, 80)
		Me.cmb_BitDados.Name = "cmb_BitDados"
		Me.cmb_BitDados.Size = New System.Drawing.Size(100, 21)
		Me.cmb_BitParada.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmb_BitParada.Items.AddRange(New Object() {"1", "2"})
		Me.cmb_BitParada.Location = New System.Drawing.Point(120, 80)
		Me.cmb_BitParada.Name = "cmb_BitParada"
		Me.cmb_BitParada.Size = New System.Drawing.Size(100, 21)
		Me.cmb_ControlFluxo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmb_ControlFluxo.Items.AddRange(New Object() {"Nenhum", "RTS/CTS", "XON/XOFF"})
		Me.cmb_ControlFluxo.Location = New System.Drawing.Point(230, 80)
		Me.cmb_ControlFluxo.Name = "cmb_ControlFluxo"
		Me.cmb_ControlFluxo.Size = New System.Drawing.Size(90, 21)
		Me.Label13.Location = New System.Drawing.Point(10, 114)
		Me.Label13.Name = "Label13"
		Me.Label13.Size = New System.Drawing.Size(100, 18)
		Me.Label13.Text = "Paralela:"
		Me.cmb_PortaParalela.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmb_PortaParalela.Items.AddRange(New Object() {"LPT1", "LPT2"})
		Me.cmb_PortaParalela.Location = New System.Drawing.Point(120, 110)
		Me.cmb_PortaParalela.Name = "cmb_PortaParalela"
		Me.cmb_PortaParalela.Size = New System.Drawing.Size(100, 21)
		Me.bt_AbrirPorta.Location = New System.Drawing.Point(10, 145)
		Me.bt_AbrirPorta.Name = "bt_AbrirPorta"
		Me.bt_AbrirPorta.Size = New System.Drawing.Size(150, 28)
		Me.bt_AbrirPorta.Text = "Abrir Porta"
		Me.bt_FecharPorta.Enabled = False
		Me.bt_FecharPorta.Location = New System.Drawing.Point(170, 145)
		Me.bt_FecharPorta.Name = "bt_FecharPorta"
		Me.bt_FecharPorta.Size = New System.Drawing.Size(150, 28)
		Me.bt_FecharPorta.Text = "Fechar Porta"
		Me.Frame6.Controls.Add(Me.Label7)
		Me.Frame6.Controls.Add(Me.txt_TimeoutRX)
		Me.Frame6.Controls.Add(Me.Label8)
		Me.Frame6.Controls.Add(Me.txt_TimeoutTX)
		Me.Frame6.Controls.Add(Me.bt_ConfiguraTimeoutRXTX)
		Me.Frame6.Location = New System.Drawing.Point(8, 200)
		Me.Frame6.Name = "Frame6"
		Me.Frame6.Size = New System.Drawing.Size(330, 85)
		Me.Frame6.Text = "Timeout"
		Me.Label7.Location = New System.Drawing.Point(10, 24)
		Me.Label7.Name = "Label7"
		Me.Label7.Size = New System.Drawing.Size(70, 18)
		Me.Label7.Text = "RX (ms):"
		Me.txt_TimeoutRX.Location = New System.Drawing.Point(80, 20)
		Me.txt_TimeoutRX.Name = "txt_TimeoutRX"
		Me.txt_TimeoutRX.Size = New System.Drawing.Size(70, 20)
		Me.Label8.Location = New System.Drawing.Point(10, 54)
		Me.Label8.Name = "Label8"
		Me.Label8.Size = New System.Drawing.Size(70, 18)
		Me.Label8.Text = "TX (ms):"
		Me.txt_TimeoutTX.Location = New System.Drawing.Point(80, 50)
		Me.txt_TimeoutTX.Name = "txt_TimeoutTX"
		Me.txt_TimeoutTX.Size = New System.Drawing.Size(70, 20)
		Me.bt_ConfiguraTimeoutRXTX.Location = New System.Drawing.Point(170, 20)
		Me.bt_ConfiguraTimeoutRXTX.Name = "bt_ConfiguraTimeoutRXTX"
		Me.bt_ConfiguraTimeoutRXTX.Size = New System.Drawing.Size(150, 58)
		Me.bt_ConfiguraTimeoutRXTX.Text = "Configurar Timeout"
		Me.Frame10.Controls.Add(Me.Label5)
		Me.Frame10.Controls.Add(Me.cmb_CamadaLOG)
		Me.Frame10.Controls.Add(Me.Label6)
		Me.Frame10.Controls.Add(Me.cmb_NivelDepuracaoLOG)
		Me.Frame10.Controls.Add(Me.bt_AtivarLOG)
		Me.Frame10.Controls.Add(Me.bt_DesativarLOG)
		Me.Frame10.Location = New System.Drawing.Point(8, 292)
		Me.Frame10.Name = "Frame10"
		Me.Frame10.Size = New System.Drawing.Size(330, 110)
		Me.Frame10.Text = "LOG"
		Me.Label5.Location = New System.Drawing.Point(10, 24)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(80, 18)
		Me.Label5.Text = "Camada:"
		Me.cmb_CamadaLOG.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmb_CamadaLOG.Items.AddRange(New Object() {"Genérica", "Serial", "Paralela", "Todas", "USB"})
		Me.cmb_CamadaLOG.Location = New System.Drawing.Point(90, 20)
		Me.cmb_CamadaLOG.Name = "cmb_CamadaLOG"
		Me.cmb_CamadaLOG.Size = New System.Drawing.Size(130, 21)
		Me.Label6.Location = New System.Drawing.Point(10, 54)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(80, 18)
		Me.Label6.Text = "Nível:"
		Me.cmb_NivelDepuracaoLOG.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmb_NivelDepuracaoLOG.Items.AddRange(New Object() {"Default", "Básico", "Médio", "Avançado", "Máximo"})
		Me.cmb_NivelDepuracaoLOG.Location = New System.Drawing.Point(90, 50)
		Me.cmb_NivelDepuracaoLOG.Name = "cmb_NivelDepuracaoLOG"
		Me.cmb_NivelDepuracaoLOG.Size = New System.Drawing.Size(130, 21)
		Me.bt_AtivarLOG.Location = New System.Drawing.Point(230, 18)
		Me.bt_AtivarLOG.Name = "bt_AtivarLOG"
		Me.bt_AtivarLOG.Size = New System.Drawing.Size(90, 28)
		Me.bt_AtivarLOG.Text = "Ativar LOG"
		Me.bt_DesativarLOG.Enabled = False
		Me.bt_DesativarLOG.Location = New System.Drawing.Point(230, 50)
		Me.bt_DesativarLOG.Name = "bt_DesativarLOG"
		Me.bt_DesativarLOG.Size = New System.Drawing.Size(90, 28)
		Me.bt_DesativarLOG.Text = "Desativar LOG"
		Me.Frame4.Controls.Add(Me.bt_StatusDoDispositivo)
		Me.Frame4.Controls.Add(Me.Label3)
		Me.Frame4.Controls.Add(Me.lbl_StatusDoDispositivo)
		Me.Frame4.Controls.Add(Me.chk_OnLine)
		Me.Frame4.Controls.Add(Me.chk_ComErro)
		Me.Frame4.Controls.Add(Me.chk_Busy)
		Me.Frame4.Controls.Add(Me.chk_SemPapel)
		Me.Frame4.Location = New System.Drawing.Point(8, 410)
		Me.Frame4.Name = "Frame4"
		Me.Frame4.Size = New System.Drawing.Size(330, 120)
		Me.Frame4.Text = "Status do Dispositivo"
		Me.bt_StatusDoDispositivo.Location = New System.Drawing.Point(10, 20)
		Me.bt_StatusDoDispositivo.Name = "bt_StatusDoDispositivo"
		Me.bt_StatusDoDispositivo.Size = New System.Drawing.Size(150, 28)
		Me.bt_StatusDoDispositivo.Text = "Status do Dispositivo"
		Me.Label3.Location = New System.Drawing.Point(170, 26)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(60, 18)
		Me.Label3.Text = "Status:"
		Me.lbl_StatusDoDispositivo.Location = New System.Drawing.Point(230, 26)
		Me.lbl_StatusDoDispositivo.Name = "lbl_StatusDoDispositivo"
		Me.lbl_StatusDoDispositivo.Size = New System.Drawing.Size(90, 18)
		Me.lbl_StatusDoDispositivo.Text = ""
		Me.chk_OnLine.Location = New System.Drawing.Point(10, 60)
		Me.chk_OnLine.Name = "chk_OnLine"
		Me.chk_OnLine.Size = New System.Drawing.Size(150, 22)
		Me.chk_OnLine.Text = "On Line"
		Me.chk_ComErro.Location = New System.Drawing.Point(170, 60)
		Me.chk_ComErro.Name = "chk_ComErro"
		Me.chk_ComErro.Size = New System.Drawing.Size(150, 22)
		Me.chk_ComErro.Text = "Com Erro"
		Me.chk_Busy.Location = New System.Drawing.Point(10, 86)
		Me.chk_Busy.Name = "chk_Busy"
		Me.chk_Busy.Size = New System.Drawing.Size(150, 22)
		Me.chk_Busy.Text = "Busy"
		Me.chk_SemPapel.Location = New System.Drawing.Point(170, 86)
		Me.chk_SemPapel.Name = "chk_SemPapel"
		Me.chk_SemPapel.Size = New System.Drawing.Size(150, 22)
		Me.chk_SemPapel.Text = "Sem Papel"
		Me.Frame5.Controls.Add(Me.bt_TratamentoCompleto)
		Me.Frame5.Controls.Add(Me.bt_VerificaStatus)
		Me.Frame5.Controls.Add(Me.bt_PreparaImpressao)
		Me.Frame5.Controls.Add(Me.bt_ImprimeCupom)
		Me.Frame5.Controls.Add(Me.bt_AguardaImpressao)
		Me.Frame5.Controls.Add(Me.bt_AcionaGuilhotina)
		Me.Frame5.Controls.Add(Me.bt_AbreGaveta)
		Me.Frame5.Controls.Add(Me.bt_Sair)
		Me.Frame5.Location = New System.Drawing.Point(8, 538)
		Me.Frame5.Name = "Frame5"
		Me.Frame5.Size = New System.Drawing.Size(330, 152)
		Me.Frame5.Text = "Comandos"
		Me.bt_TratamentoCompleto.Location = New System.Drawing.Point(10, 20)
		Me.bt_TratamentoCompleto.Name = "bt_TratamentoCompleto"
		Me.bt_TratamentoCompleto.Size = New System.Drawing.Size(150, 28)
		Me.bt_TratamentoCompleto.Text = "Tratamento Completo"
		Me.bt_VerificaStatus.Location = New System.Drawing.Point(170, 20)
		Me.bt_VerificaStatus.Name = "bt_VerificaStatus"
		Me.bt_VerificaStatus.Size = New System.Drawing.Size(150, 28)
		Me.bt_VerificaStatus.Text = "Verifica Status"
		Me.bt_PreparaImpressao.Location = New System.Drawing.Point(10, 52)
		Me.bt_PreparaImpressao.Name = "bt_PreparaImpressao"
		Me.bt_PreparaImpressao.Size = New System.Drawing.Size(150, 28)
		Me.bt_PreparaImpressao.Text = "Prepara Impressão"
		Me.bt_ImprimeCupom.Location = New System.Drawing.Point(170, 52)
		Me.bt_ImprimeCupom.Name = "bt_ImprimeCupom"
		Me.bt_ImprimeCupom.Size = New System.Drawing.Size(150, 28)
		Me.bt_ImprimeCupom.Text = "Imprime Cupom"
		Me.bt_AguardaImpressao.Location = New System.Drawing.Point(10, 84)
		Me.bt_AguardaImpressao.Name = "bt_AguardaImpressao"
		Me.bt_AguardaImpressao.Size = New System.Drawing.Size(150, 28)
		Me.bt_AguardaImpressao.Text = "Aguarda Impressão"
		Me.bt_AcionaGuilhotina.Location = New System.Drawing.Point(170, 84)
		Me.bt_AcionaGuilhotina.Name = "bt_AcionaGuilhotina"
		Me.bt_AcionaGuilhotina.Size = New System.Drawing.Size(150, 28)
		Me.bt_AcionaGuilhotina.Text = "Aciona Guilhotina"
		Me.bt_AbreGaveta.Location = New System.Drawing.Point(10, 116)
		Me.bt_AbreGaveta.Name = "bt_AbreGaveta"
		Me.bt_AbreGaveta.Size = New System.Drawing.Size(150, 28)
		Me.bt_AbreGaveta.Text = "Abre Gaveta"
		Me.bt_Sair.Location = New System.Drawing.Point(170, 116)
		Me.bt_Sair.Name = "bt_Sair"
		Me.bt_Sair.Size = New System.Drawing.Size(150, 28)
		Me.bt_Sair.Text = "Sair"
		Me.Frame2.Controls.Add(Me.bt_SolicitaStatusPapel)
		Me.Frame2.Controls.Add(Me.Label9)
		Me.Frame2.Controls.Add(Me.lbl_StatusTipoPapel)
		Me.Frame2.Controls.Add(Me.chk_StatusPoucoPapel)
		Me.Frame2.Controls.Add(Me.chk_StatusFimPapel)
		Me.Frame2.Controls.Add(Me.chk_CabecaLevantada)
		Me.Frame2.Controls.Add(Me.chk_TemperaturaAcima)
		Me.Frame2.Controls.Add(Me.chk_TensaoVH)
		Me.Frame2.Controls.Add(Me.chk_StatusPapelSempre1)
		Me.Frame2.Controls.Add(Me.chk_StatusPapelSempre0)
		Me.Frame2.Controls.Add(Me.chk_StatusPapelAutomatico)
		Me.Frame2.Location = New System.Drawing.Point(346, 8)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.Size = New System.Drawing.Size(300, 236)
		Me.Frame2.Text = "Status Tipo Papel"
		Me.bt_SolicitaStatusPapel.Location = New System.Drawing.Point(10, 20)
		Me.bt_SolicitaStatusPapel.Name = "bt_SolicitaStatusPapel"
		Me.bt_SolicitaStatusPapel.Size = New System.Drawing.Size(150, 28)
		Me.bt_SolicitaStatusPapel.Text = "Solicitar Status"
		Me.Label9.Location = New System.Drawing.Point(170, 26)
		Me.Label9.Name = "Label9"
		Me.Label9.Size = New System.Drawing.Size(50, 18)
		Me.Label9.Text = "Valor:"
		Me.lbl_StatusTipoPapel.Location = New System.Drawing.Point(220, 26)
		Me.lbl_StatusTipoPapel.Name = "lbl_StatusTipoPapel"
		Me.lbl_StatusTipoPapel.Size = New System.Drawing.Size(70, 18)
		Me.lbl_StatusTipoPapel.Text = ""
		Me.chk_StatusPoucoPapel.Location = New System.Drawing.Point(10, 52)
		Me.chk_StatusPoucoPapel.Name = "chk_StatusPoucoPapel"
		Me.chk_StatusPoucoPapel.Size = New System.Drawing.Size(280, 22)
		Me.chk_StatusPoucoPapel.Text = "Pouco Papel"
		Me.chk_StatusFimPapel.Location = New System.Drawing.Point(10, 74)
		Me.chk_StatusFimPapel.Name = "chk_StatusFimPapel"
		Me.chk_StatusFimPapel.Size = New System.Drawing.Size(280, 22)
		Me.chk_StatusFimPapel.Text = "Fim de Papel"
		Me.chk_CabecaLevantada.Location = New System.Drawing.Point(10, 96)
		Me.chk_CabecaLevantada.Name = "chk_CabecaLevantada"
		Me.chk_CabecaLevantada.Size = New System.Drawing.Size(280, 22)
		Me.chk_CabecaLevantada.Text = "Cabeça Levantada"
		Me.chk_TemperaturaAcima.Location = New System.Drawing.Point(10, 118)
		Me.chk_TemperaturaAcima.Name = "chk_TemperaturaAcima"
		Me.chk_TemperaturaAcima.Size = New System.Drawing.Size(280, 22)
		Me.chk_TemperaturaAcima.Text = "Temperatura Acima"
		Me.chk_TensaoVH.Location = New System.Drawing.Point(10, 140)
		Me.chk_TensaoVH.Name = "chk_TensaoVH"
		Me.chk_TensaoVH.Size = New System.Drawing.Size(280, 22)
		Me.chk_TensaoVH.Text = "Tensão VH"
		Me.chk_StatusPapelSempre1.Location = New System.Drawing.Point(10, 162)
		Me.chk_StatusPapelSempre1.Name = "chk_StatusPapelSempre1"
		Me.chk_StatusPapelSempre1.Size = New System.Drawing.Size(280, 22)
		Me.chk_StatusPapelSempre1.Text = "Sempre 1"
		Me.chk_StatusPapelSempre0.Location = New System.Drawing.Point(10, 184)
		Me.chk_StatusPapelSempre0.Name = "chk_StatusPapelSempre0"
		Me.chk_StatusPapelSempre0.Size = New System.Drawing.Size(280, 22)
		Me.chk_StatusPapelSempre0.Text = "Sempre 0"
		Me.chk_StatusPapelAutomatico.Location = New System.Drawing.Point(10, 206)
		Me.chk_StatusPapelAutomatico.Name = "chk_StatusPapelAutomatico"
		Me.chk_StatusPapelAutomatico.Size = New System.Drawing.Size(280, 22)
		Me.chk_StatusPapelAutomatico.Text = "Automático"
		Me.Frame3.Controls.Add(Me.bt_SolicitaStatusGenerico)
		Me.Frame3.Controls.Add(Me.Label10)
		Me.Frame3.Controls.Add(Me.lbl_StatusTipoGenerico)
		Me.Frame3.Controls.Add(Me.chk_TampaAberta)
		Me.Frame3.Controls.Add(Me.chk_SensorGaveta)
		Me.Frame3.Controls.Add(Me.chk_BufferRecepcaoCheio)
		Me.Frame3.Controls.Add(Me.chk_BufferRecepcaoVazio)
		Me.Frame3.Controls.Add(Me.chk_FalhaInterna)
		Me.Frame3.Controls.Add(Me.chk_StatusGenericoSempre0)
		Me.Frame3.Controls.Add(Me.chk_StatusGenericoSempre1)
		Me.Frame3.Controls.Add(Me.chk_StatusGenericoAutomatico)
		Me.Frame3.Location = New System.Drawing.Point(346, 252)
		Me.Frame3.Name = "Frame3"
		Me.Frame3.Size = New System.Drawing.Size(300, 236)
		Me.Frame3.Text = "Status Tipo Genérico"
		Me.bt_SolicitaStatusGenerico.Location = New System.Drawing.Point(10, 20)
		Me.bt_SolicitaStatusGenerico.Name = "bt_SolicitaStatusGenerico"
		Me.bt_SolicitaStatusGenerico.Size = New System.Drawing.Size(150, 28)
		Me.bt_SolicitaStatusGenerico.Text = "Solicitar Status"
		Me.Label10.Location = New System.Drawing.Point(170, 26)
		Me.Label10.Name = "Label10"
		Me.Label10.Size = New System.Drawing.Size(50, 18)
		Me.Label10.Text = "Valor:"
		Me.lbl_StatusTipoGenerico.Location = New System.Drawing.Point(220, 26)
		Me.lbl_StatusTipoGenerico.Name = "lbl_StatusTipoGenerico"
		Me.lbl_StatusTipoGenerico.Size = New System.Drawing.Size(70, 18)
		Me.lbl_StatusTipoGenerico.Text = ""
		Me.chk_TampaAberta.Location = New System.Drawing.Point(10, 52)
		Me.chk_TampaAberta.Name = "chk_TampaAberta"
		Me.chk_TampaAberta.Size = New System.Drawing.Size(280, 22)
		Me.chk_TampaAberta.Text = "Tampa Aberta"
		Me.chk_SensorGaveta.Location = New System.Drawing.Point(10, 74)
		Me.chk_SensorGaveta.Name = "chk_SensorGaveta"
		Me.chk_SensorGaveta.Size = New System.Drawing.Size(280, 22)
		Me.chk_SensorGaveta.Text = "Sensor de Gaveta"
		Me.chk_BufferRecepcaoCheio.Location = New System.Drawing.Point(10, 96)
		Me.chk_BufferRecepcaoCheio.Name = "chk_BufferRecepcaoCheio"
		Me.chk_BufferRecepcaoCheio.Size = New System.Drawing.Size(280, 22)
		Me.chk_BufferRecepcaoCheio.Text = "Buffer de Recepção Cheio"
		Me.chk_BufferRecepcaoVazio.Location = New System.Drawing.Point(10, 118)
		Me.chk_BufferRecepcaoVazio.Name = "chk_BufferRecepcaoVazio"
		Me.chk_BufferRecepcaoVazio.Size = New System.Drawing.Size(280, 22)
		Me.chk_BufferRecepcaoVazio.Text = "Buffer de Recepção Vazio"
		Me.chk_FalhaInterna.Location = New System.Drawing.Point(10, 140)
		Me.chk_FalhaInterna.Name = "chk_FalhaInterna"
		Me.chk_FalhaInterna.Size = New System.Drawing.Size(280, 22)
		Me.chk_FalhaInterna.Text = "Falha Interna"
		Me.chk_StatusGenericoSempre0.Location = New System.Drawing.Point(10, 162)
		Me.chk_StatusGenericoSempre0.Name = "chk_StatusGenericoSempre0"
		Me.chk_StatusGenericoSempre0.Size = New System.Drawing.Size(280, 22)
		Me.chk_StatusGenericoSempre0.Text = "Sempre 0"
		Me.chk_StatusGenericoSempre1.Location = New System.Drawing.Point(10, 184)
		Me.chk_StatusGenericoSempre1.Name = "chk_StatusGenericoSempre1"
		Me.chk_StatusGenericoSempre1.Size = New System.Drawing.Size(280, 22)
		Me.chk_StatusGenericoSempre1.Text = "Sempre 1"
		Me.chk_StatusGenericoAutomatico.Location = New System.Drawing.Point(10, 206)
		Me.chk_StatusGenericoAutomatico.Name = "chk_StatusGenericoAutomatico"
		Me.chk_StatusGenericoAutomatico.Size = New System.Drawing.Size(280, 22)
		Me.chk_StatusGenericoAutomatico.Text = "Automático"
		Me.Frame7.Controls.Add(Me.Opt_CupomSimples)
		Me.Frame7.Controls.Add(Me.Opt_CupomComAtributos)
		Me.Frame7.Controls.Add(Me.Opt_CodigoDeBarras)
		Me.Frame7.Controls.Add(Me.Opt_CodBarrasQRCode)
		Me.Frame7.Controls.Add(Me.Opt_ImprimirDeArquivo)
		Me.Frame7.Controls.Add(Me.Label1)
		Me.Frame7.Controls.Add(Me.Edit_NLinhas)
		Me.Frame7.Controls.Add(Me.TXT_Impressao)
		Me.Frame7.Controls.Add(Me.Frame11)
		Me.Frame7.Controls.Add(Me.Frame8)
		Me.Frame7.Controls.Add(Me.Frame9)
		Me.Frame7.Controls.Add(Me.Group_EscolheArquivo)
		Me.Frame7.Location = New System.Drawing.Point(654, 8)
		Me.Frame7.Name = "Frame7"
		Me.Frame7.Size = New System.Drawing.Size(420, 682)
		Me.Frame7.Text = "Impressão"
		Me.Opt_CupomSimples.Location = New System.Drawing.Point(10, 20)
		Me.Opt_CupomSimples.Name = "Opt_CupomSimples"
		Me.Opt_CupomSimples.Size = New System.Drawing.Size(190, 22)
		Me.Opt_CupomSimples.Text = "Cupom Simples"
		Me.Opt_CupomComAtributos.Location = New System.Drawing.Point(10, 44)
		Me.Opt_CupomComAtributos.Name = "Opt_CupomComAtributos"
		Me.Opt_CupomComAtributos.Size = New System.Drawing.Size(190, 22)
		Me.Opt_CupomComAtributos.Text = "Cupom com Atributos"
		Me.Opt_CodigoDeBarras.Location = New System.Drawing.Point(10, 68)
		Me.Opt_CodigoDeBarras.Name = "Opt_CodigoDeBarras"
		Me.Opt_CodigoDeBarras.Size = New System.Drawing.Size(190, 22)
		Me.Opt_CodigoDeBarras.Text = "Código de Barras"
		Me.Opt_CodBarrasQRCode.Location = New System.Drawing.Point(10, 92)
		Me.Opt_CodBarrasQRCode.Name = "Opt_CodBarrasQRCode"
		Me.Opt_CodBarrasQRCode.Size = New System.Drawing.Size(190, 22)
		Me.Opt_CodBarrasQRCode.Text = "QR Code"
		Me.Opt_ImprimirDeArquivo.Location = New System.Drawing.Point(10, 116)
		Me.Opt_ImprimirDeArquivo.Name = "Opt_ImprimirDeArquivo"
		Me.Opt_ImprimirDeArquivo.Size = New System.Drawing.Size(190, 22)
		Me.Opt_ImprimirDeArquivo.Text = "Imprimir de Arquivo"
		Me.Label1.Location = New System.Drawing.Point(210, 24)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(100, 18)
		Me.Label1.Text = "Nº de Linhas:"
		Me.Edit_NLinhas.Enabled = False
		Me.Edit_NLinhas.Location = New System.Drawing.Point(310, 20)
		Me.Edit_NLinhas.Name = "Edit_NLinhas"
		Me.Edit_NLinhas.Size = New System.Drawing.Size(60, 20)
		Me.Edit_NLinhas.Text = "5"
		Me.TXT_Impressao.Enabled = False
		Me.TXT_Impressao.Location = New System.Drawing.Point(210, 50)
		Me.TXT_Impressao.Name = "TXT_Impressao"
		Me.TXT_Impressao.Size = New System.Drawing.Size(200, 20)
		Me.Frame11.Controls.Add(Me.Chk_Negrito)
		Me.Frame11.Controls.Add(Me.Chk_Italico)
		Me.Frame11.Controls.Add(Me.Chk_Sublinhado)
		Me.Frame11.Controls.Add(Me.Chk_Expandido)
		Me.Frame11.Controls.Add(Me.Chk_Condensado)
		Me.Frame11.Controls.Add(Me.Chk_TodosAtributos)
		Me.Frame11.Location = New System.Drawing.Point(210, 80)
		Me.Frame11.Name = "Frame11"
		Me.Frame11.Size = New System.Drawing.Size(200, 162)
		Me.Frame11.Text = "Atributos"
		Me.Chk_Negrito.Enabled = False
		Me.Chk_Negrito.Location = New System.Drawing.Point(10, 20)
		Me.Chk_Negrito.Name = "Chk_Negrito"
		Me.Chk_Negrito.Size = New System.Drawing.Size(180, 22)
		Me.Chk_Negrito.Text = "Negrito"
		Me.Chk_Italico.Enabled = False
		Me.Chk_Italico.Location = New System.Drawing.Point(10, 42)
		Me.Chk_Italico.Name = "Chk_Italico"
		Me.Chk_Italico.Size = New System.Drawing.Size(180, 22)
		Me.Chk_Italico.Text = "Itálico"
		Me.Chk_Sublinhado.Enabled = False
		Me.Chk_Sublinhado.Location = New System.Drawing.Point(10, 64)
		Me.Chk_Sublinhado.Name = "Chk_Sublinhado"
		Me.Chk_Sublinhado.Size = New System.Drawing.Size(180, 22)
		Me.Chk_Sublinhado.Text = "Sublinhado"
		Me.Chk_Expandido.Enabled = False
		Me.Chk_Expandido.Location = New System.Drawing.Point(10, 86)
		Me.Chk_Expandido.Name = "Chk_Expandido"
		Me.Chk_Expandido.Size = New System.Drawing.Size(180, 22)
		Me.Chk_Expandido.Text = "Expandido"
		Me.Chk_Condensado.Enabled = False
		Me.Chk_Condensado.Location = New System.Drawing.Point(10, 108)
		Me.Chk_Condensado.Name = "Chk_Condensado"
		Me.Chk_Condensado.Size = New System.Drawing.Size(180, 22)
		Me.Chk_Condensado.Text = "Condensado"
		Me.Chk_TodosAtributos.Enabled = False
		Me.Chk_TodosAtributos.Location = New System.Drawing.Point(10, 130)
		Me.Chk_TodosAtributos.Name = "Chk_TodosAtributos"
		Me.Chk_TodosAtributos.Size = New System.Drawing.Size(180, 22)
		Me.Chk_TodosAtributos.Text = "Todos os Atributos"
		Me.Frame8.Controls.Add(Me.Opt_CodBarras2de5)
		Me.Frame8.Controls.Add(Me.Opt_CodBarrasCode39)
		Me.Frame8.Controls.Add(Me.Opt_CodBarrasEAN8)
		Me.Frame8.Controls.Add(Me.Opt_CodBarrasEAN13)
		Me.Frame8.Controls.Add(Me.Opt_CodBarrasCode128)
		Me.Frame8.Controls.Add(Me.Chk_CodAcima)
		Me.Frame8.Controls.Add(Me.Chk_CodAbaixo)
		Me.Frame8.Location = New System.Drawing.Point(10, 145)
		Me.Frame8.Name = "Frame8"
		Me.Frame8.Size = New System.Drawing.Size(190, 200)
		Me.Frame8.Text = "Código de Barras"
		Me.Opt_CodBarras2de5.Enabled = False
		Me.Opt_CodBarras2de5.Location = New System.Drawing.Point(10, 20)
		Me.Opt_CodBarras2de5.Name = "Opt_CodBarras2de5"
		Me.Opt_CodBarras2de5.Size = New System.Drawing.Size(170, 22)
		Me.Opt_CodBarras2de5.Text = "2 de 5"
		Me.Opt_CodBarrasCode39.Enabled = False
		Me.Opt_CodBarrasCode39.Location = New System.Drawing.Point(10, 42)
		Me.Opt_CodBarrasCode39.Name = "Opt_CodBarrasCode39"
		Me.Opt_CodBarrasCode39.Size = New System.Drawing.Size(170, 22)
		Me.Opt_CodBarrasCode39.Text = "Code 39"
		Me.Opt_CodBarrasEAN8.Enabled = False
		Me.Opt_CodBarrasEAN8.Location = New System.Drawing.Point(10, 64)
		Me.Opt_CodBarrasEAN8.Name = "Opt_CodBarrasEAN8"
		Me.Opt_CodBarrasEAN8.Size = New System.Drawing.Size(170, 22)
		Me.Opt_CodBarrasEAN8.Text = "EAN 8"
		Me.Opt_CodBarrasEAN13.Enabled = False
		Me.Opt_CodBarrasEAN13.Location = New System.Drawing.Point(10, 86)
		Me.Opt_CodBarrasEAN13.Name = "Opt_CodBarrasEAN13"
		Me.Opt_CodBarrasEAN13.Size = New System.Drawing.Size(170, 22)
		Me.Opt_CodBarrasEAN13.Text = "EAN 13"
		Me.Opt_CodBarrasCode128.Enabled = False
		Me.Opt_CodBarrasCode128.Location = New System.Drawing.Point(10, 108)
		Me.Opt_CodBarrasCode128.Name = "Opt_CodBarrasCode128"
		Me.Opt_CodBarrasCode128.Size = New System.Drawing.Size(170, 22)
		Me.Opt_CodBarrasCode128.Text = "Code 128"
		Me.Chk_CodAcima.Enabled = False
		Me.Chk_CodAcima.Location = New System.Drawing.Point(10, 140)
		Me.Chk_CodAcima.Name = "Chk_CodAcima"
		Me.Chk_CodAcima.Size = New System.Drawing.Size(170, 22)
		Me.Chk_CodAcima.Text = "Código Acima"
		Me.Chk_CodAbaixo.Enabled = False
		Me.Chk_CodAbaixo.Location = New System.Drawing.Point(10, 164)
		Me.Chk_CodAbaixo.Name = "Chk_CodAbaixo"
		Me.Chk_CodAbaixo.Size = New System.Drawing.Size(170, 22)
		Me.Chk_CodAbaixo.Text = "Código Abaixo"
		Me.Frame9.Controls.Add(Me.Label2)
		Me.Frame9.Controls.Add(Me.Label4)
		Me.Frame9.Controls.Add(Me.cmb_ECC_Escolhido)
		Me.Frame9.Controls.Add(Me.Label11)
		Me.Frame9.Controls.Add(Me.Edit_QRCode_Larg)
		Me.Frame9.Location = New System.Drawing.Point(210, 250)
		Me.Frame9.Name = "Frame9"
		Me.Frame9.Size = New System.Drawing.Size(200, 100)
		Me.Frame9.Text = "QR Code"
		Me.Label2.Location = New System.Drawing.Point(10, 18)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(185, 18)
		Me.Label2.Text = "Largura de 1 a 19"
		Me.Label4.Location = New System.Drawing.Point(10, 44)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(70, 18)
		Me.Label4.Text = "ECC:"
		Me.cmb_ECC_Escolhido.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmb_ECC_Escolhido.Items.AddRange(New Object() {"L", "M", "Q", "H"})
		Me.cmb_ECC_Escolhido.Enabled = False
		Me.cmb_ECC_Escolhido.Location = New System.Drawing.Point(80, 40)
		Me.cmb_ECC_Escolhido.Name = "cmb_ECC_Escolhido"
		Me.cmb_ECC_Escolhido.Size = New System.Drawing.Size(100, 21)
		Me.Label11.Location = New System.Drawing.Point(10, 72)
		Me.Label11.Name = "Label11"
		Me.Label11.Size = New System.Drawing.Size(70, 18)
		Me.Label11.Text = "Largura:"
		Me.Edit_QRCode_Larg.Enabled = False
		Me.Edit_QRCode_Larg.Location = New System.Drawing.Point(80, 68)
		Me.Edit_QRCode_Larg.Name = "Edit_QRCode_Larg"
		Me.Edit_QRCode_Larg.Size = New System.Drawing.Size(50, 20)
		Me.Edit_QRCode_Larg.Text = "3"
		Me.Group_EscolheArquivo.Controls.Add(Me.Drivelistbox)
		Me.Group_EscolheArquivo.Controls.Add(Me.Dirlistbox)
		Me.Group_EscolheArquivo.Controls.Add(Me.FileListBox)
		Me.Group_EscolheArquivo.Controls.Add(Me.Label12)
		Me.Group_EscolheArquivo.Controls.Add(Me.lbl_NomeArquivo)
		Me.Group_EscolheArquivo.Controls.Add(Me.chSemBlocos)
		Me.Group_EscolheArquivo.Enabled = False
		Me.Group_EscolheArquivo.Location = New System.Drawing.Point(10, 360)
		Me.Group_EscolheArquivo.Name = "Group_EscolheArquivo"
		Me.Group_EscolheArquivo.Size = New System.Drawing.Size(400, 312)
		Me.Group_EscolheArquivo.Text = "Arquivo"
		Me.Drivelistbox.Enabled = False
		Me.Drivelistbox.Location = New System.Drawing.Point(10, 20)
		Me.Drivelistbox.Name = "Drivelistbox"
		Me.Drivelistbox.Size = New System.Drawing.Size(180, 21)
		Me.Dirlistbox.Enabled = False
		Me.Dirlistbox.Location = New System.Drawing.Point(10, 50)
		Me.Dirlistbox.Name = "Dirlistbox"
		Me.Dirlistbox.Size = New System.Drawing.Size(180, 200)
		Me.FileListBox.Enabled = False
		Me.FileListBox.Location = New System.Drawing.Point(200, 20)
		Me.FileListBox.Name = "FileListBox"
		Me.FileListBox.Size = New System.Drawing.Size(190, 230)
		Me.Label12.Location = New System.Drawing.Point(10, 260)
		Me.Label12.Name = "Label12"
		Me.Label12.Size = New System.Drawing.Size(70, 18)
		Me.Label12.Text = "Arquivo:"
		Me.lbl_NomeArquivo.Enabled = False
		Me.lbl_NomeArquivo.Location = New System.Drawing.Point(80, 260)
		Me.lbl_NomeArquivo.Name = "lbl_NomeArquivo"
		Me.lbl_NomeArquivo.Size = New System.Drawing.Size(310, 18)
		Me.lbl_NomeArquivo.Text = ""
		Me.chSemBlocos.Location = New System.Drawing.Point(10, 284)
		Me.chSemBlocos.Name = "chSemBlocos"
		Me.chSemBlocos.Size = New System.Drawing.Size(170, 22)
		Me.chSemBlocos.Text = "Sem blocos"
		Me.TXT_Mensagem.Location = New System.Drawing.Point(8, 698)
		Me.TXT_Mensagem.Name = "TXT_Mensagem"
		Me.TXT_Mensagem.Size = New System.Drawing.Size(1066, 26)
		Me.TXT_Mensagem.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.TXT_Mensagem.Text = ""
		Me.ClientSize = New System.Drawing.Size(1082, 732)
		Me.Controls.Add(Me.Frame1)
		Me.Controls.Add(Me.Frame6)
		Me.Controls.Add(Me.Frame10)
		Me.Controls.Add(Me.Frame4)
		Me.Controls.Add(Me.Frame5)
		Me.Controls.Add(Me.Frame2)
		Me.Controls.Add(Me.Frame3)
		Me.Controls.Add(Me.Frame7)
		Me.Controls.Add(Me.TXT_Mensagem)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.MaximizeBox = False
		Me.Name = "frm_Principal"
		Me.Text = "IM4X3T - Teste de Impressora"
		Me.Frame1.ResumeLayout(False)
		Me.Frame6.ResumeLayout(False)
		Me.Frame10.ResumeLayout(False)
		Me.Frame4.ResumeLayout(False)
		Me.Frame5.ResumeLayout(False)
		Me.Frame2.ResumeLayout(False)
		Me.Frame3.ResumeLayout(False)
		Me.Frame7.ResumeLayout(False)
		Me.Frame11.ResumeLayout(False)
		Me.Frame8.ResumeLayout(False)
		Me.Frame9.ResumeLayout(False)
		Me.Group_EscolheArquivo.ResumeLayout(False)
		Me.ResumeLayout(False)
	End Sub
#End Region 
End Class
