Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frm_Principal
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        ' The base Form must be constructed before InitializeComponent creates the controls and
        ' adds them to it.
        MyBase.New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Disposing is True only on an explicit Dispose call. On the finalizer path it is False,
        ' and the component list is not touched because its objects may already be finalized.
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        ' The base form must be disposed on both paths, so this call stays outside the If.
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declared without WithEvents, so no Handles clause can bind to its events.
    ''' </summary>
    Public ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' These three are the VB6-style list controls from Microsoft.VisualBasic.Compatibility. They
    ''' are declared WithEvents so handler methods can bind to them with Handles.
    ''' </summary>
    Public WithEvents FileListBox As Microsoft.VisualBasic.Compatibility.VB6.FileListBox
    Public WithEvents Drivelistbox As Microsoft.VisualBasic.Compatibility.VB6.DriveListBox
    Public WithEvents Dirlistbox As Microsoft.VisualBasic.Compatibility.VB6.DirListBox
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents lbl_NomeArquivo As System.Windows.Forms.Label
    Public WithEvents Group_EscolheArquivo As System.Windows.Forms.GroupBox
    Public WithEvents cmb_NivelDepuracaoLOG As System.Windows.Forms.ComboBox
    Public WithEvents cmb_CamadaLOG As System.Windows.Forms.ComboBox
    Public WithEvents bt_AtivarLOG As System.Windows.Forms.Button
    Public WithEvents bt_DesativarLOG As System.Windows.Forms.Button
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Frame10 As System.Windows.Forms.GroupBox
    Public WithEvents bt_StatusDoDispositivo As System.Windows.Forms.Button
    Public WithEvents chk_SemPapel As System.Windows.Forms.CheckBox
    Public WithEvents chk_Busy As System.Windows.Forms.CheckBox
    Public WithEvents chk_ComErro As System.Windows.Forms.CheckBox
    Public WithEvents chk_OnLine As System.Windows.Forms.CheckBox
    Friend WithEvents chSemBlocos As System.Windows.Forms.CheckBox

    Private IsInitializing As Boolean

    '======================================================================================================================================
    ' DECLARACOES DE PORTA DE COMUNICACAO

    'Variaveis para associar objetos InpOutX32()
    Private PortaComunicacao As String = "USB000" '### usa PRI000...PRI002 ou SRL000...SRL002 -  ver tb ""Public Strings.ArrayDevTypes As String""
    ''' <summary>
    ''' Defaults to False when the form is created.
    ''' </summary>
    Private boPortaAberta As Boolean

    'Variaveis usadas no Painel de CONFIGURACAO da porta de comunicacao
    Private Velocidade As Integer
    ''' <summary>
    ''' These serial settings are Integer fields and stay 0 until assigned.
    ''' </summary>
    Private Paridade As Integer
    Private BitsDeDados As Integer
    Private BitsDeParada As Integer
    Private ControleDeFluxo As Integer


    '======================================================================================================================================
    ' DECLARACOES DE LOG
    ' FAMILIA - STX(TL ou ESC) A F LINHAS ETX CHK

    'Declaracao COMANDOS
    Private cmdAtivaNegrito As String
    ''' <summary>
    ''' Each command string is Nothing until assigned, and the matching Tam_ constant below gives
    ''' its declared length.
    ''' </summary>
    Private cmdDesativaNegrito As String

    Private cmdAtivaExpandido As String
    Private cmdDesativaExpandido As String

    Private cmdAtivaCondensado As String
    Private cmdDesativaCondensado As String

    Private cmdAtivaSublinhado As String
    Private cmdDesativaSublinhado As String

    Private cmdAtivaItalico As String
    Private cmdDesativaItalico As String

    Private cmdDesativaTodosAtributos As String

    ''' <summary>
    ''' Constants declared without an access modifier in a class are Private. Each Ativa/Desativa
    ''' pair below declares the same length for both commands, so keep each pair in step with its
    ''' command strings.
    ''' </summary>
    Const Tam_cmdAtivaNegrito As Short = 2
    Const Tam_cmdDesativaNegrito As Short = 2

    Const Tam_cmdAtivaExpandido As Short = 3
    Const Tam_cmdDesativaExpandido As Short = 3

    Const Tam_cmdAtivaCondensado As Short = 1
    Const Tam_cmdDesativaCondensado As Short = 1

    Const Tam_cmdAtivaSublinhado As Short = 3
    Const Tam_cmdDesativaSublinhado As Short = 3

    Const Tam_cmdAtivaItalico As Short = 2
    Const Tam_cmdDesativaItalico As Short = 2

    ''' <summary>
    ''' A single length for the command that clears every attribute at once.
    ''' </summary>
    Const Tam_cmdDesativaTodosAtributos As Short = 2

    '======================================================================================================================================
    ' DECLARACOES DE CODIGOS 2DE5, CODE39, EAN8 , EAN13 , CODE 128 , QR CODE 


    Private cmdIntercalados2e5 As String
    Private cmdCODE39 As String
    Private cmdEAN8 As String
    Private cmdEAN13 As String
    Private cmdCode128 As String

    Private PosicaoCodNumerico As Short

    ''' <summary>
    ''' One length is shared by all five barcode command fields above, so a barcode command of a
    ''' different length would need its own constant.
    ''' </summary>
    Private Const TamCmdCodBarras As Short = 5


    '------------------- QR CODE  
    Private cmdQRCode As String
    ''' <summary>
    ''' Default QR payload, and StrQRCode_Tam is taken from it when the form is constructed.
    ''' </summary>
    Private StrQRCode_Dados As String = "www.fabricante.example"
    ''' <summary>
    ''' Field initializers run in declaration order, so this reads StrQRCode_Dados after it is set,
    ''' giving 22 for the default text. If this line moved above StrQRCode_Dados, Len would see
    ''' Nothing and give 0. Later changes to StrQRCode_Dados do not update this value.
    ''' </summary>
    Private StrQRCode_Tam As Short = Len(StrQRCode_Dados)
    ''' <summary>
    ''' Unlike the other command lengths, this is a field rather than a constant, so it stays 0
    ''' until code assigns it.
    ''' </summary>
    Private TamCmdQRCode As Short


    '======================================================================================================================================
    'DECLARACOES PULSO GAVETA
    Private cmdPulsoGaveta As String

    Private Const Tam_cmdPulsoGaveta As Short = 5

    '======================================================================================================================================
    'DECLARACOES CORTE PAPEL
    Private cmdCortePapel As String

    Private Const Tam_cmdCortePapel As Short = 2

    '======================================================================================================================================
    ' DECLARACOES DE STATUS 

    Private CmdStatusTipoPapel As String 'Comando para solicitar o Status TIPO PAPEL
    Private CmdStatusTipoGenerico As String 'Comando para solicitar o Status TIPO GENERICO 

    ''' <summary>
    ''' Both status commands, CmdStatusTipoPapel and CmdStatusTipoGenerico, share this length of 3.
    ''' </summary>
    Private Const TamCmdStatus As Short = 3

    ''' <summary>
    ''' As a Short this wait can be set no higher than 32767 ms.
    ''' </summary>
    Private Const MiliSegPrepararStatus As Short = 500 'Tempo de espera (em mili-segundos) 
    '                                                      até a Impressora preparar o Status solicitado


    'TIPOS DE STATUS
    Private Const StatusTipoPapel As Short = 1
    ''' <summary>
    ''' The two status types must keep distinct values so one variable can tell them apart.
    ''' </summary>
    Private Const StatusTipoGenerico As Short = 2

    'MASCARA MANIPULACAO BITS.
    Private Const MASK_BIT0 As Short = &H1s
    ''' <summary>
    ''' The s suffix makes each literal a Short, matching the declared type. Each mask has exactly
    ''' one bit set, so a test uses And. For example, &amp;H0C And MASK_BIT2 gives &amp;H4, which is
    ''' non-zero, so bit 2 is set, while &amp;H0C And MASK_BIT0 gives 0.
    ''' </summary>
    Private Const MASK_BIT1 As Short = &H2s
    Private Const MASK_BIT2 As Short = &H4s
    Private Const MASK_BIT3 As Short = &H8s
    Private Const MASK_BIT4 As Short = &H10s
    Private Const MASK_BIT5 As Short = &H20s
    Private Const MASK_BIT6 As Short = &H40s
    ''' <summary>
    ''' MASK_BIT7 is 128, which is still positive in a Short, and it is the highest bit of a
    ''' byte-sized value.
    ''' </summary>
    Private Const MASK_BIT7 As Short = &H80s


    ''' <summary>
    ''' As Short constants these timeouts are limited to 32767. A larger literal here would not
    ''' compile with this type.
    ''' </summary>
    Private Const ValorTimeOutRX As Short = 2000
    Private Const ValorTimeOutTX As Short = 5000

	'Tamanho dos setores de leitura de arquivo, para evitar estouro de memoria com arquivos
	'muito grandes
	Private Const TamBlocosLeituraArq As Short = 3072
	
	'Tamanho dos setores de leitura/escrita de porta, para evitar overflow com arquivos grandes
	'bem como deixar o port I/O mais estavel
	Private Const TamBlocosLeituraPorta As Short = 10 'valor maximo possivel sem overflow
	
	'Tempo de espera para escrita de setores de BLOCOS_BYTES bytes
	Private Const AguardarQtosMs As Short = 20 'menor valor possivel sem estourar buffer
	
	'Controle do numero de tentativas de escrita
	Private Const NumTentativasEscrita As Short = 5
	
	'Controle de bytes enviados durante impressao, para saber qd estourar buffer e
	'aguardarQtosMs
	Private NumBytesEnviados As Integer


    '######################################################################################################################################################
    '######################################################################################################################################################

	Private tempDrive As String
End Class
