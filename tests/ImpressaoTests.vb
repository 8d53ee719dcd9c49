' Issue 5: every print mode, checked by what reaches the printer stand-in.
Imports System.IO

Public Class ImpressaoTests

    Private Const ESC As String = ChrW(27)

    ' On Mono a string reaches MEGENCOM32 cut at its first NUL, and NULs follow up to the count.
    Private Shared Sub ConfereAteONulo(ByVal Esperado As String, ByVal Total As Integer, ByVal Papel As Byte())
        Dim Cheio = Bancada.Bytes(Esperado).Concat(New Byte(Total - Esperado.Length - 1) {}).ToArray()
        Assert.Equal(Cheio, Papel)
    End Sub

    ' An empty count is no line, as a count of zero.
    <Theory>
    <InlineData("3", "Linha 1" & vbLf & "Linha 2" & vbLf & "Linha 3" & vbLf)>
    <InlineData("", "")>
    Public Sub CupomSimples(ByVal NLinhas As String, ByVal Esperado As String)
        Using B As New Bancada()
            B.Form.Opt_CupomSimples.Checked = True
            B.Form.Edit_NLinhas.Text = NLinhas
            B.Form.bt_ImprimeCupom.PerformClick()
            Assert.Equal(Bancada.Bytes(Esperado), B.Papel(Esperado.Length))
            Assert.Equal("Sucesso na impressão do cupom.", B.Mensagem())
        End Using
    End Sub

    ' The printer takes nothing more: five writes that send nothing end the print as a failure, before
    ' the printer goes on by itself.
    <Fact>
    Public Sub ImpressoraParadaEncerraAEscritaComFalha()
        Using B As New Bancada()
            B.Form.txt_TimeoutTX.Text = "100"
            B.Form.bt_ConfiguraTimeoutRXTX.PerformClick()
            B.Form.Opt_CupomSimples.Checked = True
            B.Form.Edit_NLinhas.Text = "3000"
            B.Sinal("STOP")
            Using Retoma As New Threading.Timer(Sub(Estado) B.Sinal("CONT"), Nothing, 8000, Threading.Timeout.Infinite)
                B.Form.bt_ImprimeCupom.PerformClick()
            End Using
            B.Sinal("CONT")
            Assert.StartsWith("EscreverNaPorta()", Assert.Single(B.Mensagens))
            Assert.Equal("Ocorreu algum erro durante a impressão do cupom. Verifique.", B.Mensagem())
        End Using
    End Sub

    <Fact>
    Public Sub CupomComAtributosEscolhidos()
        Using B As New Bancada()
            B.Form.Opt_CupomComAtributos.Checked = True
            B.Form.Chk_Negrito.CheckState = CheckState.Checked
            B.Form.Chk_Sublinhado.CheckState = CheckState.Checked
            Assert.True(B.Form.TXT_Impressao.Font.Bold)
            Assert.True(B.Form.TXT_Impressao.Font.Underline)
            Assert.False(B.Form.TXT_Impressao.Font.Italic)
            B.Form.TXT_Impressao.Text = "Impressão"
            B.Form.bt_ImprimeCupom.PerformClick()
            ' The graphic block's byte count is its low byte, 0, and cuts the rest.
            ConfereAteONulo(ESC & "E" & ESC & "-1" & "Impressão" & ESC & "H" & vbLf & ESC & "n" & vbLf & ChrW(25) & ChrW(40),
                            2 + 3 + 9 + 2 + 1 + 1006, B.Papel(1023))
            Assert.Equal("Sucesso na impressão do cupom.", B.Mensagem())
        End Using
    End Sub

    <Fact>
    Public Sub TodosOsAtributosImprimeADemonstracao()
        Using B As New Bancada()
            B.Form.Opt_CupomComAtributos.Checked = True
            B.Form.Chk_Negrito.CheckState = CheckState.Checked
            B.Form.Chk_TodosAtributos.CheckState = CheckState.Checked
            Assert.False(B.Form.Chk_Negrito.Enabled)
            Assert.False(B.Form.Chk_Negrito.Checked)
            Assert.Equal("DEMONSTRACAO DE ATRIBUTOS", B.Form.TXT_Impressao.Text)
            B.Form.bt_ImprimeCupom.PerformClick()
            Dim Papel = B.Papel(1182)
            Assert.Equal(148 + 28 + 1006, Papel.Length)
            Assert.StartsWith(ESC & "ENegrito (enfatizado)." & ESC & "F" & vbLf & ESC & "W1Expandido." & ESC & "W0" & vbLf,
                              Text.Encoding.ASCII.GetString(Papel))
            Assert.Contains(ESC & "4" & ESC & "W1Expandido &  Italico." & ESC & "H" & vbLf & "DEMONSTRACAO DE ATRIBUTOS" & ESC & "H" & vbLf,
                            Text.Encoding.ASCII.GetString(Papel))
        End Using
    End Sub

    <Theory>
    <InlineData(0, True, False, "1234567890", "|1x", True)>
    <InlineData(1, False, True, "1234567890AB", "|2x", True)>
    <InlineData(2, True, True, "1234567", "|4x", False)>
    <InlineData(3, True, False, "123456789012", "|0x", False)>
    <InlineData(4, False, True, "123456789012", "|3x", True)>
    Public Sub CodigoDeBarras(ByVal Simbologia As Integer, ByVal Acima As Boolean, ByVal Abaixo As Boolean,
                              ByVal Exemplo As String, ByVal Comando As String, ByVal ComTamanho As Boolean)
        Using B As New Bancada()
            B.Form.Opt_CodigoDeBarras.Checked = True
            Dim Opcoes = {B.Form.Opt_CodBarras2de5, B.Form.Opt_CodBarrasCode39, B.Form.Opt_CodBarrasEAN8,
                          B.Form.Opt_CodBarrasEAN13, B.Form.Opt_CodBarrasCode128}
            Opcoes(Simbologia).Checked = True
            Assert.Equal(Exemplo, B.Form.TXT_Impressao.Text)
            B.Form.Chk_CodAcima.Checked = Acima
            B.Form.Chk_CodAbaixo.Checked = Abaixo
            B.Form.bt_ImprimeCupom.PerformClick()
            Dim Posicao = If(Acima, 1, 0) + If(Abaixo, 2, 0)
            Dim Esperado = ESC & Comando & ChrW(2) & ChrW(Posicao) & If(ComTamanho, ChrW(Exemplo.Length), "") & Exemplo
            Assert.Equal(Bancada.Bytes(Esperado), B.Papel(Esperado.Length))
        End Using
    End Sub

    <Fact>
    Public Sub CodigoDeBarrasSemPosicaoLevaONulo()
        Using B As New Bancada()
            B.Form.Opt_CodigoDeBarras.Checked = True
            B.Form.bt_ImprimeCupom.PerformClick()
            ConfereAteONulo(ESC & "|1x" & ChrW(2), 7 + 10, B.Papel(17))
        End Using
    End Sub

    <Fact>
    Public Sub QRCode()
        Using B As New Bancada()
            B.Form.Opt_CodBarrasQRCode.Checked = True
            Assert.Equal("www.fabricante.example", B.Form.TXT_Impressao.Text)
            B.Form.cmb_ECC_Escolhido.SelectedIndex = 1
            B.Form.Edit_QRCode_Larg.Text = "4"
            B.Form.bt_ImprimeCupom.PerformClick()
            ConfereAteONulo(ESC & "(k" & ChrW(3), 8 + 8 + 8 + 22 + 8, B.Papel(54))
            Assert.Equal("Sucesso na impressão do cupom.", B.Mensagem())
        End Using
    End Sub

    <Theory>
    <InlineData("20")>
    <InlineData("")>
    <InlineData("0")>
    Public Sub QRCodeDeLarguraInvalidaNaoEnviaNada(ByVal Largura As String)
        Using B As New Bancada()
            B.Form.Opt_CodBarrasQRCode.Checked = True
            B.Form.Edit_QRCode_Larg.Text = Largura
            B.Form.bt_ImprimeCupom.PerformClick()
            Assert.StartsWith("Largura máx: 19", B.Form.TXT_Impressao.Text)
            Assert.Empty(B.Papel())
        End Using
    End Sub

    <Theory>
    <InlineData(8, True)>
    <InlineData(8, False)>
    <InlineData(3 * 3072 + 100, False)>
    Public Sub ImprimeDeArquivo(ByVal Tamanho As Integer, ByVal SemBlocos As Boolean)
        Using B As New Bancada()
            Dim Pasta = Path.Combine(B.Pasta, "arquivos")
            Directory.CreateDirectory(Pasta)
            Dim Conteudo = Enumerable.Range(0, Tamanho).Select(Function(I) CByte(65 + I Mod 26)).ToArray()
            File.WriteAllBytes(Path.Combine(Pasta, "cupom.txt"), Conteudo)
            File.WriteAllText(Path.Combine(Pasta, "outro.txt"), "x")

            B.Form.Opt_ImprimirDeArquivo.Checked = True
            B.Form.Drivelistbox.Drive = "/"
            Assert.Equal("/", B.Form.FileListBox.Path)
            B.Form.Dirlistbox.Path = Pasta
            B.Form.FileListBox.SelectedItem = "cupom.txt"
            Assert.Equal("cupom.txt", B.Form.lbl_NomeArquivo.Text)
            B.Form.chSemBlocos.Checked = SemBlocos
            B.Form.bt_ImprimeCupom.PerformClick()
            Assert.Equal(Conteudo, B.Papel(Tamanho))
            Assert.Equal("Sucesso na impressão do cupom.", B.Mensagem())
        End Using
    End Sub

    <Fact>
    Public Sub ArquivoNaoEscolhido()
        Using B As New Bancada()
            B.Form.Opt_ImprimirDeArquivo.Checked = True
            B.Form.bt_ImprimeCupom.PerformClick()
            Assert.Equal({"FALHA: [Imprime_Cupom()] - Selecione um arquivo."}, B.Mensagens)
            Assert.Empty(B.Papel())
        End Using
    End Sub

    <Fact>
    Public Sub NenhumTipoEscolhido()
        Using B As New Bancada()
            B.Form.bt_ImprimeCupom.PerformClick()
            Assert.Contains("Escolha um tipo de impressão.", B.Historico)
            Assert.Empty(B.Papel())
        End Using
    End Sub

End Class
