''' <summary>
''' What the scale's window does, one test each, driven through Form1 as the program starts it.
''' </summary>
Public Class Trabalhos
    Inherits Ajuda

    <Fact>
    Sub Inicio_LeConfiguracaoEImpressoras()
        ' The six lines fill the code, name, price, serial port and Manualmente box. The printer
        ' combo lists the installed printers with PDF chosen. With Manualmente: n the
        ' TableLayoutPanel6 columns come out 100 and 0, where with no file they stay 30 and 70.
        File.WriteAllLines(Arquivo, {"Codigo: 305", "Nome: Buffet livre", "Valor: 59,90", "Impressora: PDF", "PortaCom: /dev/ttyUSB7", "Manualmente: n"})
        Dim f = Abrir()
        Assert.Equal("305", Texto(f, "txtCodigo"))
        Assert.Equal("Buffet livre", Texto(f, "txtNomeProduto"))
        Assert.Equal("59,90", Texto(f, "txtValorKg"))
        Assert.Equal("/dev/ttyUSB7", Texto(f, "comboBox1"))
        Assert.False(Pegar(Of CheckBox)(f, "CheckBoxManualmente").Checked)
        Dim impressoras = Pegar(Of ComboBox)(f, "impressoraComboBox")
        Assert.Equal(Printing.PrinterSettings.InstalledPrinters.Cast(Of String), impressoras.Items.Cast(Of String))
        Assert.Equal("PDF", impressoras.Text)
        Dim colunas = Pegar(Of TableLayoutPanel)(f, "TableLayoutPanel6").ColumnStyles
        Assert.Equal({100.0F, 0.0F}, {colunas(1).Width, colunas(2).Width})
    End Sub

    <Fact>
    Sub Relogio_AtualizaDataEHora()
        Dim f = Abrir(comTimers:=True)
        Dim limite = Now.AddSeconds(3)
        ' The form's own timers run here, and messages are pumped for up to three seconds until
        ' lblHoras leaves 00:00:00. Then the date must read as dd/MM/yyyy and the time be no more
        ' than three seconds old.
        Do While Texto(f, "lblHoras") = "00:00:00" And Now < limite
            Application.DoEvents()
        Loop
        Assert.Equal(Today.ToString("dd/MM/yyyy"), Texto(f, "lbldata"))
        Assert.InRange(Date.Parse(Texto(f, "lblHoras")), Now.AddSeconds(-3), Now)
    End Sub

    <Fact>
    Sub ListaDePortas_RefeitaSoQuandoMudaEMantemAEscolhida()
        Dim f = Abrir()
        Dim portas = Pegar(Of ComboBox)(f, "comboBox1")
        TickCOM(f)
        Assert.Equal(IO.Ports.SerialPort.GetPortNames(), portas.Items.Cast(Of String))
        ' Each timerCOM tick makes the items match SerialPort.GetPortNames. The added /dev/ttyUSB9
        ' is dropped from the list yet stays as the combo's text, and typed text also survives a
        ' tick.
        portas.Items.Add("/dev/ttyUSB9")
        portas.SelectedIndex = portas.Items.Count - 1
        TickCOM(f)
        Assert.Equal(IO.Ports.SerialPort.GetPortNames(), portas.Items.Cast(Of String))
        Assert.Equal("/dev/ttyUSB9", portas.Text)
        portas.Text = "digitado"
        TickCOM(f)
        Assert.Equal("digitado", portas.Text)
    End Sub

    <Fact>
    Sub Conectar_AbreAPortaEscolhidaEFalhaSemMudarOsBotoes()
        Dim f = Abrir()
        Dim portas = Pegar(Of ComboBox)(f, "comboBox1")
        portas.Items.AddRange({"/dev/ttyUSB8", "/dev/ttyUSB9"})
        portas.SelectedIndex = 1
        ' The click copies the selected /dev/ttyUSB9 into serialPort1.PortName. When opening
        ' fails, btConectar, btnLerPeso and the port combo keep their earlier state.
        Pegar(Of Button)(f, "btConectar").PerformClick()
        Assert.Equal("/dev/ttyUSB9", Pegar(Of IO.Ports.SerialPort)(f, "serialPort1").PortName)
        Assert.Equal("Conectar", Texto(f, "btConectar"))
        Assert.False(Pegar(Of Button)(f, "btnLerPeso").Enabled)
        Assert.True(portas.Enabled)
    End Sub

    <Fact>
    Sub LerPeso_RespostaDaBalancaViraPeso()
        Dim f = Abrir()
        ' The total follows the reply: 0,412 × 49,99 = 20,59588, shown as 20,60.
        Receber(f, Chr(27) & "N0 0,412kg")
        Assert.Equal("0,412", Texto(f, "txtPesoDireto"))
        Assert.Equal("20,60", Texto(f, "txtValorTotal"))
    End Sub

    <Fact>
    Sub Total_PrecoVezesPeso()
        Dim f = Abrir()
        ' Setting the weight alone recomputes the total against the default price of 49,99.
        Pegar(Of TextBox)(f, "txtPesoDireto").Text = "0,412"
        Assert.Equal("49,99", Texto(f, "txtValorKg"))
        Assert.Equal("20,60", Texto(f, "txtValorTotal"))
    End Sub

    <Fact>
    Sub Teclas_SoDigitosQueEntramDaDireita()
        Dim f = Abrir()
        ' Handled set to True means the key is refused: a letter in the weight box and any key in
        ' the total box, checked with itself as sender. A digit in the price box passes.
        Dim tecla As New KeyPressEventArgs("a"c)
        Chamar(f, "txtPesoDireto_KeyPress", Nothing, tecla)
        Assert.True(tecla.Handled)
        tecla = New KeyPressEventArgs("5"c)
        Chamar(f, "txtValorKg_KeyPress", Nothing, tecla)
        Assert.False(tecla.Handled)
        Chamar(f, "txtValorTotal_KeyPress", Pegar(Of TextBox)(f, "txtValorTotal"), tecla)
        Assert.True(tecla.Handled)
        ' An extra decimal shifts the comma right: 0,4125 becomes 4,125 with three decimals, and
        ' 49,995 becomes 499,95 with two.
        Pegar(Of TextBox)(f, "txtPesoDireto").Text = "0,4125"
        Assert.Equal("4,125", Texto(f, "txtPesoDireto"))
        Pegar(Of TextBox)(f, "txtValorKg").Text = "49,995"
        Assert.Equal("499,95", Texto(f, "txtValorKg"))
    End Sub

    <Fact>
    Sub TicketAutomatico_PesoFirmeImprimeUmaVez()
        Dim f = Abrir()
        Pegar(Of ComboBox)(f, "impressoraComboBox").Text = "PDF"
        Dim paginas = ContarPaginas(f)
        Dim desde = Now
        Pegar(Of TextBox)(f, "txtPesoDireto").Text = "0,412"
        ' The first tick at 0,412 prints nothing, and over the next two ticks exactly one page
        ' renders. The prompt then reads RETIRE O PRATO, and the PDF holds 2020100002060, built
        ' from code 201 and total 20,60.
        TickCOM(f)
        Assert.Equal(0, paginas.Count)
        TickCOM(f)
        TickCOM(f)
        Assert.Equal(1, paginas.Count)
        Assert.Equal("RETIRE O PRATO DA BALANÇA!!!", Texto(f, "lblOrientacao"))
        Assert.Contains("2020100002060", EsperarTicket(desde))
    End Sub

    <Fact>
    Sub Impressao_NaImpressoraEscolhidaOuVisualizada()
        Dim f = Abrir()
        Pegar(Of ComboBox)(f, "impressoraComboBox").Text = "PDF"
        Dim desde = Now
        ' Without cbxVisualizar, the ticket goes straight to the chosen queue, PDF, and its text
        ' is read back from the written file.
        Pegar(Of Button)(f, "btntesteImpressao").PerformClick()
        Assert.Contains("PRODUTO BALANÇA", EsperarTicket(desde))

        Pegar(Of CheckBox)(f, "cbxVisualizar").Checked = True
        Dim janelas As New List(Of String)
        ' The click does not return while the preview is up. A timer started first therefore
        ' closes every window but the form every 500 ms and records its type and title. The
        ' preview must be a PrintPreviewDialog titled ENTREGA.
        Dim relogio As New Timer With {.Interval = 500}
        AddHandler relogio.Tick,
            Sub()
                For Each janela As Form In Application.OpenForms.Cast(Of Form).ToList()
                    If janela IsNot f Then
                        janelas.Add(janela.GetType().Name & ": " & janela.Text)
                        janela.Close()
                    End If
                Next
            End Sub
        relogio.Start()
        Pegar(Of Button)(f, "btntesteImpressao").PerformClick()
        relogio.Stop()
        Assert.Contains("PrintPreviewDialog: ENTREGA", janelas)
    End Sub

    <Fact>
    Sub Ticket_TextoECodigoDeBarras()
        Dim f = Abrir()
        Pegar(Of ComboBox)(f, "impressoraComboBox").Text = "PDF"
        Pegar(Of TextBox)(f, "txtPesoDireto").Text = "0,412"
        Dim desde = Now
        Pegar(Of Button)(f, "btntesteImpressao").PerformClick()
        Dim ticket = EsperarTicket(desde)
        ' The first set may appear anywhere in the PDF's text. The second set must each be a whole
        ' line after splitting at LF.
        For Each linha In {"Apresentar essa impressão no caixa,", "PRODUTO BALANÇA", "Data: " & Today.ToString("dd/MM/yyyy"), "codigo barras: 2020100002060"}
            Assert.Contains(linha, ticket)
        Next
        For Each linha In {"PRODUTOS:", "Codigo Produto: 201", "Peso: 0,412", "Produto: Por Kilo"}
            Assert.Contains(linha, ticket.Split(vbLf))
        Next
        ' Texto_Impressao joins weight, price and total with slashes. The picCodBar image must
        ' decode with ZXing as CODE_128 to the same thirteen digits as the printed line.
        Assert.Contains("0,412 / 49,99 / 20,60", Pegar(Of String)(f, "Texto_Impressao"))
        Dim leitor As New ZXing.BarcodeReader
        Dim lido = leitor.Decode(CType(Pegar(Of PictureBox)(f, "picCodBar").Image, Bitmap))
        Assert.Equal(ZXing.BarcodeFormat.CODE_128, lido.BarcodeFormat)
        Assert.Equal("2020100002060", lido.Text)
    End Sub

    <Fact>
    Sub Pdf_DialogoSalvarEDepoisOTicketVoltaAImpressora()
        Dim f = Abrir()
        Pegar(Of ComboBox)(f, "impressoraComboBox").Text = "PDF"
        Dim titulos As New List(Of String)
        Dim relogio As New Timer With {.Interval = 500}
        AddHandler relogio.Tick,
            Sub()
                For Each janela As Form In Application.OpenForms.Cast(Of Form).ToList()
                    If janela IsNot f Then
                        relogio.Stop()
                        titulos.Add(janela.Text)
                        janela.Controls.OfType(Of Button).First(Function(b) b.Text = "Save").PerformClick()
                    End If
                Next
            End Sub
        relogio.Start()
        ' The PDF button opens a dialog titled Salvar Arquivo PDF, and the timer presses its Save
        ' button once.
        Pegar(Of Button)(f, "btnPDFTeste").PerformClick()
        Assert.Equal({"Salvar Arquivo PDF"}, titulos)
        ' PrintToFile must be back to False, so the next ticket still reaches the PDF queue.
        Assert.False(Pegar(Of Printing.PrintDocument)(f, "PrintDocument1").PrinterSettings.PrintToFile)
        Dim desde = Now
        Pegar(Of Button)(f, "btntesteImpressao").PerformClick()
        Assert.Contains("PRODUTO BALANÇA", EsperarTicket(desde))
    End Sub

    <Fact>
    Sub Salvar_GravaSeisLinhasQueOProximoInicioLe()
        Dim f = Abrir()
        Pegar(Of TextBox)(f, "txtCodigo").Text = "77"
        Pegar(Of TextBox)(f, "txtNomeProduto").Text = "Churrasco"
        Pegar(Of TextBox)(f, "txtValorKg").Text = "6990"
        Pegar(Of ComboBox)(f, "comboBox1").Text = "/dev/ttyUSB3"
        Pegar(Of CheckBox)(f, "CheckBoxManualmente").Checked = False
        Dim mensagens = Responder()
        ' btnSalvar writes six lines in a fixed order. The typed price 6990 is saved as 69,90, an
        ' empty printer leaves Impressora: with nothing after it, and an unchecked box saves
        ' Manualmente: n. A new Form1 then reads the same values back.
        Pegar(Of Button)(f, "btnSalvar").PerformClick()
        Assert.Equal({"Salvo com sucesso!"}, mensagens)
        Assert.Equal({"Codigo: 77", "Nome: Churrasco", "Valor: 69,90", "Impressora: ", "PortaCom: /dev/ttyUSB3", "Manualmente: n"}, File.ReadAllLines(Arquivo))
        f.Close()
        Dim g = Abrir()
        Assert.Equal({"77", "Churrasco", "69,90", "/dev/ttyUSB3"}, {Texto(g, "txtCodigo"), Texto(g, "txtNomeProduto"), Texto(g, "txtValorKg"), Texto(g, "comboBox1")})
        Assert.False(Pegar(Of CheckBox)(g, "CheckBoxManualmente").Checked)
    End Sub

    <Fact>
    Sub Paineis_CadaFiguraMostraOSeu()
        Dim f = Abrir()
        Dim colunas = Pegar(Of TableLayoutPanel)(f, "TableLayoutPanel6").ColumnStyles
        ' PictureBox2 gives column 2 all the width, and PictureBox1 gives it back to column 1.
        Chamar(f, "PictureBox2_Click", Nothing, EventArgs.Empty)
        Assert.Equal({0.0F, 100.0F}, {colunas(1).Width, colunas(2).Width})
        Chamar(f, "PictureBox1_Click", Nothing, EventArgs.Empty)
        Assert.Equal({100.0F, 0.0F}, {colunas(1).Width, colunas(2).Width})
    End Sub
End Class
