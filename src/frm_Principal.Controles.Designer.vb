Partial Class frm_Principal
    Inherits System.Windows.Forms.Form

    Public WithEvents Opt_CupomComAtributos As System.Windows.Forms.RadioButton
    Public WithEvents Opt_CupomSimples As System.Windows.Forms.RadioButton
    Public WithEvents TXT_Impressao As System.Windows.Forms.TextBox
    Public WithEvents Edit_NLinhas As System.Windows.Forms.TextBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Frame7 As System.Windows.Forms.GroupBox
    Public WithEvents bt_SolicitaStatusPapel As System.Windows.Forms.Button
    Public WithEvents chk_StatusPapelAutomatico As System.Windows.Forms.CheckBox
    Public WithEvents chk_StatusPapelSempre0 As System.Windows.Forms.CheckBox
    Public WithEvents chk_StatusPapelSempre1 As System.Windows.Forms.CheckBox
    Public WithEvents chk_TensaoVH As System.Windows.Forms.CheckBox
    Public WithEvents chk_TemperaturaAcima As System.Windows.Forms.CheckBox
    Public WithEvents chk_CabecaLevantada As System.Windows.Forms.CheckBox
    Public WithEvents chk_StatusFimPapel As System.Windows.Forms.CheckBox
    Public WithEvents chk_StatusPoucoPapel As System.Windows.Forms.CheckBox
    Public WithEvents lbl_StatusTipoPapel As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents bt_TratamentoCompleto As System.Windows.Forms.Button
    Public WithEvents bt_AbreGaveta As System.Windows.Forms.Button
    Public WithEvents bt_Sair As System.Windows.Forms.Button
    Public WithEvents bt_VerificaStatus As System.Windows.Forms.Button
    Public WithEvents bt_PreparaImpressao As System.Windows.Forms.Button
    Public WithEvents bt_ImprimeCupom As System.Windows.Forms.Button
    Public WithEvents bt_AguardaImpressao As System.Windows.Forms.Button
    Public WithEvents bt_AcionaGuilhotina As System.Windows.Forms.Button
    Public WithEvents Frame5 As System.Windows.Forms.GroupBox
    Public WithEvents TXT_Mensagem As System.Windows.Forms.Label
End Class
