' Declares layer codes, message-level codes and the external entry points of MEGENCOM32.dll and
' kernel32's tick counter. Each device call identifies its target by the port name string, which
' is the only link between those calls here.
Option Strict Off
Option Explicit On

Module Module1
    'CODIGO DE CAMADAS
    Public Const CAMADA_GENERICA As Short = 0
    Public Const CAMADA_SERIAL As Short = 1
    Public Const CAMADA_PARALELA As Short = 2
    Public Const CAMADA_TODAS As Short = 3 'campos para enviar a ação desejada em todas as camadas

    ''' <summary>
    ''' USB takes code 4, after the all-layers value 3, so the layer codes are not in transport
    ''' order.
    ''' </summary>
    Public Const CAMADA_USB As Short = 4

    'NÍVEIS DE MENSAGENS
    Public Const MECAF_NIVELMSG_DEFAULT As Short = 0
    Public Const MECAF_NIVELMSG_BASICO As Short = 1
    Public Const MECAF_NIVELMSG_MEDIO As Short = 2
    Public Const MECAF_NIVELMSG_AVANCADO As Short = 3
    Public Const MECAF_NIVELMSG_MAXIMO As Short = 4

    ''' <summary>
    ''' The value is milliseconds since system start, and it becomes negative after about 24.8 days
    ''' as a signed Integer.
    ''' </summary>
    Public Declare Function GetTickCount Lib "kernel32" () As Integer

    'FUNCOES
    Public Declare Function MEGENCOM32_DesativarLOG Lib "MEGENCOM32.dll" (ByVal lCamada As Integer) As Integer
    ''' <summary>
    ''' The codes above are Short constants, so they widen implicitly to these Integer parameters.
    ''' </summary>
    Public Declare Function MEGENCOM32_AtivarLOG Lib "MEGENCOM32.dll" (ByVal lCamada As Integer, ByVal lNivel As Integer) As Integer
    Public Declare Function MEGENCOM32_ConfigurarTimeoutsRXTX Lib "MEGENCOM32.dll" (ByVal sPort As String, ByVal lTimeOutRX As Integer, ByVal lTimeOutTX As Integer) As Integer
    ''' <summary>
    ''' The status is returned as a single byte through the ByRef argument, separate from the
    ''' Integer result.
    ''' </summary>
    Public Declare Function MEGENCOM32_StatusDoDispositivo Lib "MEGENCOM32.dll" (ByVal sPort As String, ByRef sStatus As Byte) As Integer
    Public Declare Function MEGENCOM32_AbrirDispositivo Lib "MEGENCOM32.dll" (ByVal sPort As String, ByVal lBaudrate As Integer, ByVal bParidade As Byte, ByVal lNumBits As Integer, ByVal lNumStopbits As Integer, ByVal lCtrlFluxo As Integer) As Integer
    Public Declare Function MEGENCOM32_FecharDispositivo Lib "MEGENCOM32.dll" (ByVal sPort As String) As Integer
    Public Declare Function MEGENCOM32_PreparaImpressao Lib "MEGENCOM32.dll" (ByVal sPort As String) As Integer
    Public Declare Function MEGENCOM32_EscrevernoDispositivo Lib "MEGENCOM32.dll" (ByVal sPort As String, ByVal sBuffer As String, ByVal lNumBytes As Integer, ByRef lBytesEscritos As Integer) As Integer
    Public Declare Function MEGENCOM32_AguardaImpressao Lib "MEGENCOM32.dll" (ByVal sPort As String, ByVal pcTimeout As Integer) As Integer
    ''' <summary>
    ''' The number of bytes read comes back through lBytesLidos, separate from the requested
    ''' lNumBytes.
    ''' </summary>
    Public Declare Function MEGENCOM32_LeroDispositivo Lib "MEGENCOM32.dll" (ByVal sPort As String, ByVal sBuffer As String, ByVal lNumBytes As Integer, ByRef lBytesLidos As Integer) As Integer
End Module
