' Issue 4: the paper, generic and full status jobs, with the printer stand-in answering the chosen bytes.
Public Class StatusTests

    ''' <summary>
    ''' Array order is bit order: box i shows bit i of the status byte, which is what ConfereCaixas
    ''' relies on.
    ''' </summary>
    Private Shared Function CaixasPapel(ByVal F As frm_Principal) As CheckBox()
        Return {F.chk_StatusPoucoPapel, F.chk_StatusFimPapel, F.chk_CabecaLevantada, F.chk_TemperaturaAcima,
                F.chk_TensaoVH, F.chk_StatusPapelSempre1, F.chk_StatusPapelSempre0}
    End Function

    Private Shared Function CaixasGenerico(ByVal F As frm_Principal) As CheckBox()
        Return {F.chk_TampaAberta, F.chk_SensorGaveta, F.chk_BufferRecepcaoCheio, F.chk_BufferRecepcaoVazio,
                F.chk_FalhaInterna, F.chk_StatusGenericoSempre0, F.chk_StatusGenericoSempre1}
    End Function

    ' Each box follows its bit; Negrito lists the bits whose box turns bold.
    Private Shared Sub ConfereCaixas(ByVal Caixas As CheckBox(), ByVal Valor As Integer, ByVal Negrito As Integer)
        ' Example: Valor &H21 sets bits 0 and 5, so the first box and chk_StatusPapelSempre1 are
        ' checked. Negrito &H1 makes only the first box bold.
        For Bit = 0 To Caixas.Length - 1
            Assert.Equal((Valor >> Bit And 1) = 1, Caixas(Bit).Checked)
            Assert.Equal((Negrito >> Bit And 1) = 1, Caixas(Bit).Font.Bold)
        Next
    End Sub

    ''' <summary>
    ''' &amp;H3E sets bits 1 to 5, so four bold warning boxes (Negrito &amp;H1E) and an error
    ''' message. &amp;H20 sets only bit 5, which is never bold, so it counts as success.
    ''' </summary>
    <Theory>
    <InlineData(&H20, &H0, True)>
    <InlineData(&H21, &H1, True)>
    <InlineData(&H3E, &H1E, False)>
    Public Sub StatusDoPapel(ByVal Valor As Integer, ByVal Negrito As Integer, ByVal Sucesso As Boolean)
        ' The reply byte is given as decimal text, for example "32", and the label shows the same
        ' decimal value.
        Using B = Bancada.ComRXCurto(Valor.ToString())
            B.Form.bt_SolicitaStatusPapel.PerformClick()
            Assert.Equal(Valor.ToString(), B.Form.lbl_StatusTipoPapel.Text)
            ConfereCaixas(CaixasPapel(B.Form), Valor, Negrito)
            Assert.Equal(If(Sucesso, "Sucesso na solicitação e recepção da resposta do Status do tipo papel.",
                            "Ocorreu algum erro durante a solicitação de Status do tipo papel. Verifique."), B.Mensagem())
            Assert.Empty(B.Mensagens)
        End Using
    End Sub

    ''' <summary>
    ''' &amp;H51 sets bits 0, 4 and 6, and bits 0 and 4 are bold, so it is an error. &amp;H4E sets
    ''' bits 1, 2, 3 and 6, and only bit 1 is bold, yet it counts as success.
    ''' </summary>
    <Theory>
    <InlineData(&H40, &H0, True)>
    <InlineData(&H4E, &H2, True)>
    <InlineData(&H51, &H11, False)>
    Public Sub StatusGenerico(ByVal Valor As Integer, ByVal Negrito As Integer, ByVal Sucesso As Boolean)
        Using B = Bancada.ComRXCurto(Valor.ToString())
            B.Form.bt_SolicitaStatusGenerico.PerformClick()
            Assert.Equal(Valor.ToString(), B.Form.lbl_StatusTipoGenerico.Text)
            ConfereCaixas(CaixasGenerico(B.Form), Valor, Negrito)
            Assert.Equal(If(Sucesso, "Sucesso na solicitação e recepção da resposta do Status do tipo generico.",
                            "Ocorreu algum erro durante a solicitação de Status do tipo generico. Verifique."), B.Mensagem())
            Assert.Empty(B.Mensagens)
        End Using
    End Sub

    <Theory>
    <InlineData("0x20 0x40", True)>
    <InlineData("0x20 0x41", False)>
    Public Sub VerificaTodosOsStatus(ByVal Status As String, ByVal Sucesso As Boolean)
        ' 0x20 and 0x40 read as 32 and 64. 0x41 also sets bit 0 of the generic byte,
        ' chk_TampaAberta, so the combined check reports an error.
        Using B = Bancada.ComRXCurto(Status)
            B.Form.bt_VerificaStatus.PerformClick()
            Assert.Equal("32", B.Form.lbl_StatusTipoPapel.Text)
            Assert.Equal(If(Sucesso, "64", "65"), B.Form.lbl_StatusTipoGenerico.Text)
            Assert.Equal(If(Sucesso, "Sucesso na solicitação e recepção da resposta do Status.",
                            "Ocorreu algum erro durante a solicitação de Status. Verifique."), B.Mensagem())
            Assert.Empty(B.Mensagens)
        End Using
    End Sub

    ' Issue 9: a print cut at its first NUL ends in NUL bytes, and the printer doesn't take it for a request.
    <Fact>
    Public Sub VerificaTodosOsStatusDepoisDeUmQRCode()
        Using B = Bancada.ComRXCurto("0x20 0x40")
            B.Form.Opt_CodBarrasQRCode.Checked = True
            B.Form.bt_ImprimeCupom.PerformClick()
            B.Papel(54)
            ' Even after the QR print, the two status bytes must come back unchanged with no stray
            ' messages.
            B.Form.bt_VerificaStatus.PerformClick()
            Assert.Equal("32", B.Form.lbl_StatusTipoPapel.Text)
            Assert.Equal("64", B.Form.lbl_StatusTipoGenerico.Text)
            Assert.Equal("Sucesso na solicitação e recepção da resposta do Status.", B.Mensagem())
            Assert.Empty(B.Mensagens)
        End Using
    End Sub

    <Fact>
    Public Sub UmByteDoOutroTipoEhMostradoEAEsperaContinua()
        ' A generic byte 0x40 arrives while the paper status is awaited. It is reported padded as
        ' " 64", and the wait goes on until 0x20 fills the label with 32.
        Using B = Bancada.ComRXCurto("0x40 0x20")
            B.Form.bt_SolicitaStatusPapel.PerformClick()
            Assert.Equal({"Chegou byte: [ 64] - Mas não é o esperado!"}, B.Mensagens)
            Assert.Equal("32", B.Form.lbl_StatusTipoPapel.Text)
        End Using
    End Sub

    <Fact>
    Public Sub SemRespostaEm5SegundosEhErro()
        Using B = Bancada.ComRXCurto("")
            B.Sinal("STOP")
            ' The click runs between the STOP and CONT signals with no reply queued, so the wait
            ' ends in the zero-bytes failure and the label stays empty.
            B.Form.bt_SolicitaStatusPapel.PerformClick()
            B.Sinal("CONT")
            Assert.Equal({"FALHA: Função: [Recebe_StatusTipoPapel()] - 0 (zero) bytes lidos."}, B.Mensagens)
            Assert.Equal("Ocorreu algum erro durante a solicitação de Status do tipo papel. Verifique.", B.Mensagem())
            Assert.Equal("", B.Form.lbl_StatusTipoPapel.Text)
        End Using
    End Sub

End Class
