''' <summary>
''' The rules, branches and error paths under what the scale's window does.
''' </summary>
Public Class Regras
    Inherits Ajuda

    <Fact>
    Sub RespostaDaBalanca_UltimoSegmentoN0ValeEOResto_E_Zero()
        Dim f = Abrir()
        ' Replies are split at ESC and the last segment that starts with N0 is the one taken, so
        ' the bare N is passed over and 1,250 is used; a P0 reply gives 0,000 instead.
        Receber(f, Chr(27) & "N0 0,300kg" & Chr(27) & "N" & Chr(27) & "N0 1,250kg")
        Assert.Equal("1,250", Texto(f, "txtPesoDireto"))
        Pegar(Of TextBox)(f, "textBoxReceber").Clear()
        Receber(f, Chr(27) & "P0 0,412kg")
        Assert.Equal("0,000", Texto(f, "txtPesoDireto"))
        Receber(f, Chr(27) & "N0 0,412kg")
        ' With textBoxReceber cleared, the tick finds no reply, and the weight and total fall back
        ' to 0,000 and 0,00.
        Pegar(Of TextBox)(f, "textBoxReceber").Clear()
        Chamar(f, "Timer1_Tick", Nothing, EventArgs.Empty)
        Assert.Equal("0,000", Texto(f, "txtPesoDireto"))
        Assert.Equal("0,00", Texto(f, "txtValorTotal"))
    End Sub

    <Fact>
    Sub LerPeso_PortaQueCaiuVoltaAConectar()
        Dim f = Abrir()
        Pegar(Of TextBox)(f, "txtPesoDireto").Text = "0,412"
        ' btConectar reads Desconectar although serialPort1 was never opened, so the read meets a
        ' closed port; the form is expected to zero the weight, go back to Conectar and disable
        ' btnLerPeso.
        Pegar(Of Button)(f, "btConectar").Text = "Desconectar"
        Pegar(Of Button)(f, "btnLerPeso").Enabled = True
        Pegar(Of Button)(f, "btnLerPeso").PerformClick()
        Assert.Equal("0,000", Texto(f, "txtPesoDireto"))
        Assert.Equal("0,00", Texto(f, "txtValorTotal"))
        Assert.Equal("Conectar", Texto(f, "btConectar"))
        Assert.False(Pegar(Of Button)(f, "btnLerPeso").Enabled)
    End Sub

    <Fact>
    Sub PesoFirme_LeituraDiferenteEsperaEZeroRearma()
        Dim f = Abrir()
        Pegar(Of ComboBox)(f, "impressoraComboBox").Text = "PDF"
        Dim paginas = ContarPaginas(f)
        Dim desde = Now
        Dim peso = Pegar(Of TextBox)(f, "txtPesoDireto")
        peso.Text = "0,410"
        ' A ticket prints on a tick whose weight equals the previous tick's: 0,410 then 0,412
        ' prints nothing, and a third tick still at 0,412 prints. A tick at 0,000 rearms, so two
        ' more ticks at 0,412 print a second page.
        TickCOM(f)
        peso.Text = "0,412"
        TickCOM(f)
        Assert.Equal(0, paginas.Count)
        TickCOM(f)
        Assert.Equal(1, paginas.Count)
        Assert.NotNull(EsperarTicket(desde))
        peso.Text = "0,000"
        TickCOM(f)
        Assert.StartsWith("COLQUE O PRATO", Texto(f, "lblOrientacao"))
        peso.Text = "0,412"
        TickCOM(f)
        TickCOM(f)
        Assert.Equal(2, paginas.Count)
        Assert.NotNull(EsperarTicket(desde))
    End Sub

    <Fact>
    Sub Teclas_FiltroEDeslocamento()
        Dim f = Abrir()
        ' Letters give 0, while backspace (8), Enter (13), space (32) and digits pass through.
        ' Moeda moves the comma two digits from the right, so the digits 1234567 become 12.345,67.
        Assert.Equal({0S, 8S, 13S, 32S, 55S}, {f.SoNumeros(Asc("x")), f.SoNumeros(8), f.SoNumeros(13), f.SoNumeros(32), f.SoNumeros(Asc("7"))})
        Dim caixa As New TextBox With {.Text = ""}
        Form1.PesoPadrao(caixa)
        Assert.Equal("0,000", caixa.Text)
        caixa.Text = "1.234,567"
        Form1.Moeda(caixa)
        Assert.Equal("12.345,67", caixa.Text)
    End Sub

    <Fact>
    Sub TextoDoTicket_CodigoEValorCompletadosComZeros()
        Dim f = Abrir()
        ' A price of 10000 reads as 100,00 and a weight of 12345 as 12,345, so the total is
        ' 1.234,50. The barcode is 2, then the code padded to four digits, then 00, then the
        ' total's digits padded to six. Code 7 gives 2000700123450, and code 12345 is kept whole,
        ' which makes fourteen digits.
        Pegar(Of TextBox)(f, "txtValorKg").Text = "10000"
        Pegar(Of TextBox)(f, "txtPesoDireto").Text = "12345"
        Assert.Equal("1.234,50", Texto(f, "txtValorTotal"))
        Pegar(Of TextBox)(f, "txtCodigo").Text = "7"
        Chamar(f, "TesteImpressao")
        Assert.Contains("codigo barras: 2000700123450" & vbCrLf, Pegar(Of String)(f, "Texto_Impressao"))
        Pegar(Of TextBox)(f, "txtCodigo").Text = "12345"
        Chamar(f, "TesteImpressao")
        Assert.Contains("codigo barras: 21234500123450" & vbCrLf, Pegar(Of String)(f, "Texto_Impressao"))
        ' Runs of the given width are joined by vbCrLf, with none after the last run; a negative
        ' width gives an empty string.
        Assert.Equal("abcde" & vbCrLf & "fghij" & vbCrLf & "kl", f.LimitarQuararentaLetraLinha("abcdefghijkl", 5))
        Assert.Equal("", f.LimitarQuararentaLetraLinha("abc", -1))
    End Sub

    <Fact>
    Sub Configuracao_LinhaEmBrancoEncerraESemArquivoFicaODesenho()
        Dim f = Abrir()
        Assert.Equal({"201", "Por Kilo", "49,99", ""}, {Texto(f, "txtCodigo"), Texto(f, "txtNomeProduto"), Texto(f, "txtValorKg"), Texto(f, "impressoraComboBox")})
        Dim colunas = Pegar(Of TableLayoutPanel)(f, "TableLayoutPanel6").ColumnStyles
        Assert.Equal({30.0F, 70.0F}, {colunas(1).Width, colunas(2).Width})
        f.Close()
        ' Reading stops at the first blank line, so Valor: 10,00 is never applied and the price
        ' keeps its default of 49,99.
        File.WriteAllLines(Arquivo, {"Codigo: 9", "", "Valor: 10,00"})
        f = Abrir()
        Assert.Equal({"9", "49,99"}, {Texto(f, "txtCodigo"), Texto(f, "txtValorKg")})
    End Sub

    <Fact>
    Sub Impressao_SemImpressoraPedeUma()
        Dim f = Abrir()
        Dim paginas = ContarPaginas(f)
        Dim mensagens = Responder()
        ' With no printer chosen, the click only raises the message box that Responder answers,
        ' and PrintDocument1 renders no page.
        Pegar(Of Button)(f, "btntesteImpressao").PerformClick()
        Assert.Equal({"É obrigatorio selecionar uma impressora do windows para realizar a impressão!"}, mensagens)
        Assert.Equal(0, paginas.Count)
    End Sub
End Class
