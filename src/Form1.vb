' Reads weights from a serial scale, shows them, prices them by the kilo and prints a ticket with
' a barcode once a plate rests on the scale. Serial data arrives on a worker thread and is
' marshalled into textBoxReceber. Timer1 then parses the weight into txtPesoDireto, whose change
' handler reformats it and recomputes the total in txtValorTotal. timerCOM refreshes the port
' list, polls or connects the scale, and starts printing when two consecutive ticks read the same
' positive weight. Printing builds Texto_Impressao with section markers, and
' PrintDocument1_PrintPage routes each line to a section printer that draws at the shared Linha_
' cursor and advances it.
Imports System.IO
Imports System.Drawing.Printing

Public Class Form1

    'String que receba os dados da porta Rs232
    Dim RxString As String
    ''' <summary>
    ''' Single byte that ConsultarpesoBalanca writes to the port to request a reading; the reply is
    ''' picked up by the DataReceived handler.
    ''' </summary>
    Dim requisita() As Byte = {4}
    Dim nomePc As String = Environment.MachineName
    ''' <summary>
    ''' Pen for the separator lines drawn from PrimeiraColuna_ to Bobina; it is recreated before
    ''' each preview or print.
    ''' </summary>
    Dim CanetaDaImpressora As System.Drawing.Pen
    ''' <summary>
    ''' Current ticket section. PrintPage sets it when it meets a marker line such as "produtos:"
    ''' and sends every following line to that section's printer until the next marker.
    ''' </summary>
    Dim TipoImpressao As String
    Dim FonteImpressao As System.Drawing.Font
    ''' <summary>
    ''' The section printers compare this to "s". When equal, separator lines are drawn as a row of
    ''' dashes in FonteRodape and blank rows are added around the footer; any other value draws a
    ''' pen line instead.
    ''' </summary>
    Dim ComandoCorte_ As String
    Private TamanhoFonte As Integer
    ''' <summary>
    ''' Ticket text rendered by PrintPage; callers copy Texto_Impressao here right before previewing
    ''' or printing.
    ''' </summary>
    Dim _texto As String
    ''' <summary>
    ''' Font for ordinary lines. Its height plus 2 is also the step most printers add to Linha_, so
    ''' changing it changes the line spacing.
    ''' </summary>
    Dim FonteImpressaoLinha As System.Drawing.Font
    ''' <summary>
    ''' Custom paper width passed to PaperSize and the base width of the layout rectangles: 90% of
    ''' it for most text and two thirds of it for the price line.
    ''' </summary>
    Dim LarguraPapel_ As Integer
    ''' <summary>
    ''' Left offset in page units for plain text and the start of separator lines; it is also
    ''' subtracted in the title-centering shift.
    ''' </summary>
    Dim PrimeiraColuna_ As Integer
    ''' <summary>
    ''' Point size for header text; the footer and totals labels derive their sizes from it.
    ''' </summary>
    Dim TamanhoCabecalho_ As Integer
    ''' <summary>
    ''' Width read from txtLarguraImpressao; preview and print subtract 10 before deriving Bobina
    ''' and LarguraPapel_.
    ''' </summary>
    Dim LarguraImpressao_ As Integer
    ''' <summary>
    ''' Characters per line. LimitarQuararentaLetraLinha wraps descriptions and notes to it minus a
    ''' size allowance, and the title printers use it to shift centered text.
    ''' </summary>
    Dim QuantidadeColuna_ As Integer
    Dim QuatidadeColuna_ As Integer
    ''' <summary>
    ''' Point sizes for the product code, description, notes and value text, all starting at 9.
    ''' </summary>
    Dim TamCodProduto_ As Integer = 9
    Dim TamDescProduto_ As Integer = 9
    Dim TamObsProduto_ As Integer = 9
    Dim TamVlrProduto_ As Integer = 9
    ''' <summary>
    ''' Bold flags for the same parts; a part prints bold only when its flag is "s". NegCabecalho_
    ''' is set from CheckBoxNegCabecalho before a preview.
    ''' </summary>
    Dim NegCabecalho_ As String
    Dim NegCodProduto_ As String
    Dim NegDescProduto_ As String
    Dim NegObsProduto_ As String
    Dim NegVlrProduto_ As String
    ''' <summary>
    ''' Right end of the separator lines, derived from LarguraImpressao_ in preview and print.
    ''' </summary>
    Dim Bobina As Integer
    ''' <summary>
    ''' Vertical cursor for the page being drawn. PrintPage resets it to 5, and each section printer
    ''' draws at it and then advances it by a font height plus 2, or by 5 after a pen separator.
    ''' </summary>
    Dim Linha_ As Single
    Dim LinhaAtual As Single
    Dim FonteNegrito As System.Drawing.Font
    Dim FonteTitulo As System.Drawing.Font
    Dim FonteSubtitulo As System.Drawing.Font
    Dim FonteRodape As System.Drawing.Font
    Dim FonteNormal As System.Drawing.Font
    Dim FonteSublinhada As System.Drawing.Font

    ''' <summary>
    ''' Port name to restore after atualizaListaCOMs rebuilds the list; it is set by selecting,
    ''' saving and loading.
    ''' </summary>
    Dim PortaComSelecionada As String = ""
    Dim Contadorpeso As Integer
    ''' <summary>
    ''' Positive weight read on the previous timerCOM tick; a ticket prints when the next tick reads
    ''' the same value.
    ''' </summary>
    Dim PesoPositivo As Double = 0
    ''' <summary>
    ''' Set to "ja" once a ticket has printed for the weight on the scale, and cleared when the
    ''' reading drops to zero, so a plate left on the scale prints only once.
    ''' </summary>
    Dim Impresso As String = ""
    Dim SegundoparaConsulta As Integer = 0
    ''' <summary>
    ''' Deadline moved one second ahead each time serial data arrives. Once timerCOM finds it in the
    ''' past, PesoInformado returns to zero.
    ''' </summary>
    Dim ConferirUsoBalanca As DateTime = Now.AddSeconds(2)
    Dim PesoInformado As String = "0,000"
    ''' <summary>
    ''' Copy of everything accumulated in textBoxReceber, which PesoNatela parses on each Timer1
    ''' tick.
    ''' </summary>
    Dim ReceberLinhaPeso As String
    ''' <summary>
    ''' Ticket text built by TesteImpressao, with marker lines that PrintPage uses to choose section
    ''' printers.
    ''' </summary>
    Dim Texto_Impressao As String = ""

    ''' <summary>
    ''' Enabling timerCOM here starts the port refresh and scale polling as soon as the form is
    ''' constructed.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        timerCOM.Enabled = True
    End Sub


    ''' <summary>
    ''' Refreshes the COM port list only when the names from SerialPort.GetPortNames differ from the
    ''' items shown, so the user's selection is not reset on every timerCOM tick.
    ''' </summary>
    Private Sub atualizaListaCOMs()
        Try
            Dim numPorts As Integer = 0

            Dim PortasAlteradas As Boolean = False

            ' Determinar se as portas em comboBox são as mesmas dos retornados por System.IO.Ports.SerialPort.GetPortNames()
            If (comboBox1.Items.Count = System.IO.Ports.SerialPort.GetPortNames().Length) Then
                For Each s As String In System.IO.Ports.SerialPort.GetPortNames()
                    ' The items are compared at indexes 0, 1, 2 in the order GetPortNames returns
                    ' them.
                    If Not comboBox1.Items(numPorts).Equals(s) Then
                        PortasAlteradas = True
                    End If
                    numPorts += 1
                Next
            Else
                PortasAlteradas = True
            End If

            If Not PortasAlteradas Then Return

            ' Primeiro, limpar comboBox1 e depois preenche-lo com as portas disponíveis
            comboBox1.Items.Clear()

            For Each s As String In System.IO.Ports.SerialPort.GetPortNames()
                comboBox1.Items.Add(s)

            Next
            ' The remembered port is restored by its text, and without one the first port is
            ' selected. With no ports at all, setting SelectedIndex to 0 throws and the Catch
            ' leaves the list empty.
            If PortaComSelecionada <> "" Then
                comboBox1.Text = PortaComSelecionada
            Else
                ' Seleciono o primeiro item na lista
                comboBox1.SelectedIndex = 0
            End If
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Starts a manual reading: the weight is zeroed, the request byte is sent, and the total is
    ''' recomputed from the zero weight until PesoNatela parses the reply. Setting txtPesoDireto
    ''' also runs its TextChanged handler.
    ''' </summary>
    Private Sub btEnviar_Click(sender As Object, e As EventArgs) Handles btnLerPeso.Click

        txtPesoDireto.Text = "0,000"
        PesoInformado = "0,000"

        If (ConsultarpesoBalanca()) Then

        End If
        SomarProduto()
    End Sub

    ''' <summary>
    ''' Sends one request byte to the scale. When the port is open, the receive box is cleared first
    ''' so that PesoNatela sees only text arriving after this request. If writing fails while the
    ''' port is closed, the connect controls return to their disconnected state; False is returned
    ''' only when that cleanup itself throws.
    ''' </summary>
    Private Function ConsultarpesoBalanca()
        Try
            Contadorpeso = 0
            ' trataDadoRecebido appends every reply to textBoxReceber. Without this clear, old
            ' replies would stay in the text PesoNatela parses.
            If Me.serialPort1.IsOpen Then textBoxReceber.Clear()
            Me.serialPort1.Write(requisita, 0, 1)

            Contadorpeso = 0


        Catch ex As Exception
            If Not Me.serialPort1.IsOpen Then
                Try
                    Me.serialPort1.Close()
                    Me.comboBox1.Enabled = True
                    Me.btConectar.Text = "Conectar"
                    Me.btnLerPeso.Enabled = False
                    textBoxReceber.Clear()
                Catch ex2 As Exception
                    Return False
                End Try

            End If

        End Try
        Return True
    End Function

    ''' <summary>
    ''' Parsing runs on its own timer rather than in the receive path, so each tick reparses all
    ''' text received so far. An exception is dropped and the next tick tries again.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Try
            PesoNatela()
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Each tick refreshes the ports and clock. Unless manual mode is on, it then polls a connected
    ''' scale or connects to the chosen port, and finally runs the stable-weight check that triggers
    ''' printing. Any exception skips the rest of that tick.
    ''' </summary>
    Private Sub timerCOM_Tick(sender As Object, e As EventArgs) Handles timerCOM.Tick
        Try
            atualizaListaCOMs()
            lbldata.Text = Now.ToString("dd/MM/yyyy")
            lblHoras.Text = Now.ToString("HH:mm:ss")
            If CheckBoxManualmente.Checked = False Then
                ' The button caption doubles as the connection state, because ConecterBalanca sets
                ' "Desconectar" only after the port has opened.
                If btConectar.Text = "Desconectar" Then
                    If (ConsultarpesoBalanca()) Then

                    End If
                    ' lblMensagem shows both times once the scale has been silent past the
                    ' deadline set by DataReceived.
                    If ConferirUsoBalanca < Now Then
                        lblMensagem.Text = ConferirUsoBalanca & " < " & Now
                        PesoInformado = "0,000"
                    End If
                Else
                    ' While the port is closed and a port name is shown, a connection is attempted
                    ' on every tick.
                    If comboBox1.Text <> "" Then
                        ConecterBalanca()

                    End If
                End If
            End If

            ' The weight is parsed with CDec under the current culture after spaces are removed.
            ' Text that does not parse throws, and the Catch leaves PesoPositivo and Impresso
            ' unchanged for this tick.
            Dim PesoLido As Double = CDec(txtPesoDireto.Text.Replace(" ", ""))
            If PesoLido > 0 Then

                ' Example with ticks reading 0,350, then 0,350, then 0,350: the first tick only
                ' stores the value, and the second matches it with Impresso empty and prints. The
                ' third also matches, but Impresso is "ja", so nothing reprints; a reading of
                ' 0,352 in between would restart the match.
                If PesoPositivo = PesoLido Then
                    If Impresso = "" Then
                        Impresso = "ja"
                        ImpressaoPeso()

                        lblOrientacao.Text = "RETIRE O PRATO DA BALANÇA!!!"
                    End If
                End If
                PesoPositivo = PesoLido

            Else
                ' A zero or negative weight means the plate was removed; clearing Impresso lets
                ' the next plate print.
                PesoPositivo = 0
                Impresso = ""
                lblOrientacao.Text = "COLQUE O PRATO NA BALANÇA" & Chr(13) & Chr(10) & "E AGUARDE A IMPRESSÃO!!!"
            End If

        Catch ex As Exception

        End Try

    End Sub

    Private Sub btConectar_Click(sender As Object, e As EventArgs) Handles btConectar.Click

        ConecterBalanca()
    End Sub

    ''' <summary>
    ''' Toggles the connection: it opens serialPort1 on the selected port and switches the controls
    ''' to connected, or closes the port and switches them back. A port that fails to open leaves
    ''' everything unchanged.
    ''' </summary>
    Sub ConecterBalanca()
        Try
            If Not Me.serialPort1.IsOpen Then
                Try
                    ' The port name comes from the selected item, not from the text. With no
                    ' selection the index is -1, the lookup throws and the method exits.
                    Me.serialPort1.PortName = Me.comboBox1.Items(Me.comboBox1.SelectedIndex).ToString()
                    Me.serialPort1.Open()
                Catch
                    Exit Sub
                End Try
                ' The controls change only if Open actually left the port open.
                If Me.serialPort1.IsOpen Then
                    Me.btConectar.Text = "Desconectar"
                    Me.comboBox1.Enabled = False

                    Me.btnLerPeso.Enabled = True

                End If
            Else
                Try
                    Me.serialPort1.Close()
                    Me.comboBox1.Enabled = True
                    Me.btConectar.Text = "Conectar"
                    Me.btnLerPeso.Enabled = False

                    textBoxReceber.Clear()
                Catch
                    ' muita atenção aqui!
                    ' este catch de abertura de porta (close) trata violação de acesso
                    ' sem isso, quando fechasse o programa a nível de sistema operacional, você ficava com o objeto serialPort1
                    ' ainda conectado e ninguém mais conseguia conectar a porta serial na usb do pc
                    ' e era preciso até reiniciar o pc para poder conectar usando o programa
                End Try
            End If


        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Closing the port when the form closes releases it for the next run.
    ''' </summary>
    Private Sub Form1_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        If serialPort1.IsOpen Then
            serialPort1.Close()
        End If
    End Sub

    ''' <summary>
    ''' SerialPort raises this event on a worker thread. The chunk is read there and handed to the
    ''' UI thread with a blocking Invoke, and then the silence deadline is pushed one second past
    ''' that moment.
    ''' </summary>
    Private Sub serialPort1_DataReceived(sender As Object, e As System.IO.Ports.SerialDataReceivedEventArgs) Handles serialPort1.DataReceived
        ' Não tente mexer em objetos no thread do form ou você terá uma condição de corrida.
        Try
            RxString = serialPort1.ReadExisting
            Me.Invoke(New EventHandler(AddressOf trataDadoRecebido))
            ConferirUsoBalanca = Now.AddSeconds(1)

        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Runs on the UI thread through Invoke and appends the latest chunk, so the box holds every
    ''' reply received since ConsultarpesoBalanca last cleared it.
    ''' </summary>
    Private Sub trataDadoRecebido(sender As Object, e As EventArgs)
        Try
            Dim DadoRecebido As String
            DadoRecebido = RxString
            If CheckBoxManualmente.Checked = True Then

            End If
            textBoxReceber.AppendText(RxString)
            ' PesoNatela reads this copy rather than the chunk, so it always parses the whole
            ' accumulated text.
            ReceberLinhaPeso = textBoxReceber.Text


        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Extracts the weight from the accumulated serial text. The text is split on character 27, and
    ''' each segment starting with "N0" is read as a weight, so the last such segment sets the value
    ''' left on screen. If no segment yields a weight, the display is set to zero, which feeds the
    ''' reset branch of timerCOM.
    ''' </summary>
    Private Sub PesoNatela()
        Try
            Dim ContadorPesosReais As Integer = 0
            ' An empty box clears both shared strings, so stale text cannot be parsed later.
            If textBoxReceber.Text = "" Then
                RxString = ""
                ReceberLinhaPeso = ""

            Else

                Dim text = ReceberLinhaPeso
                Dim Separador As String

                Separador = Chr(27)

                Dim Segmentos As String() = text.Split(Separador)

                For Each s As String In Segmentos
                    Try
                        'Peso
                        Dim LinhaTextoLido As String = s
                        ' Segments shorter than two characters, such as an empty piece before a
                        ' leading separator, throw in Substring. The per-segment Catch skips them
                        ' and parsing goes on.
                        Dim IdentificadorPeso As String = s.Substring(0, 2)
                        If IdentificadorPeso = "N0" Then
                            ' Example: the segment "N0 0,350kg" loses "N0" and its spaces to
                            ' become "0,350kg", which splits on "k" into "0,350" and "g". The
                            ' first piece without its comma, "0350", is written to txtPesoDireto,
                            ' where PesoPadrao turns it back into 0,350.
                            Dim TextoLido As String = LinhaTextoLido.Remove(0, 2)
                            Dim textoLidoTit As String = TextoLido.Replace(" ", "")
                            Dim ListaNumeros As String() = textoLidoTit.Split("k")
                            Dim ContadorNumerosLinha As Integer = 0
                            ' Only the piece before the first "k" is used; later pieces just
                            ' advance the counter.
                            For Each puro As String In ListaNumeros
                                Try
                                    If ContadorNumerosLinha = 0 Then
                                        PesoInformado = puro.Replace(",", "")
                                        lblPeso.Text = PesoInformado
                                        txtPesoDireto.Text = PesoInformado
                                        If CheckBoxManualmente.Checked = True Then
                                        End If
                                        ContadorPesosReais = ContadorPesosReais + 1


                                    End If
                                Catch ex As Exception
                                End Try
                                ContadorNumerosLinha = ContadorNumerosLinha + 1
                            Next
                        End If

                    Catch ex As Exception

                    End Try


                Next
            End If

            ' A buffer with no "N0" segment counts as no weight, so the display and PesoInformado
            ' return to zero.
            If ContadorPesosReais = 0 Then
                PesoInformado = "0,000"
                lblPeso.Text = "0,000"
                txtPesoDireto.Text = "0,000"
            End If
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Loads the installed printers before CarregarConfiguracao so that the saved printer name can
    ''' be shown. It then sizes the layout columns: with no printer chosen, columns 1 and 2 share 30
    ''' and 70 percent; otherwise column 1 takes the whole width, as PictureBox1_Click does.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Contadorpeso = 0
            ConferirUsoBalanca = Now.AddSeconds(1)

            impressoraComboBox.Items.Clear()
            For Each impressora As Object In System.Drawing.Printing.PrinterSettings.InstalledPrinters
                impressoraComboBox.Items.Add(impressora)
            Next
            CarregarConfiguracao()

            Try
                If impressoraComboBox.Text = "" Then

                    Dim Colunas As System.Windows.Forms.ColumnStyle = TableLayoutPanel6.ColumnStyles.Item(1)
                    Colunas.SizeType = SizeType.Percent
                    Colunas.Width = 30
                    Colunas = Nothing
                    Colunas = TableLayoutPanel6.ColumnStyles.Item(2)
                    Colunas.SizeType = SizeType.Percent
                    Colunas.Width = 70
                    Colunas = Nothing
                Else
                    Dim Colunas As System.Windows.Forms.ColumnStyle = TableLayoutPanel6.ColumnStyles.Item(1)
                    Colunas.SizeType = SizeType.Percent
                    Colunas.Width = 100
                    Colunas = Nothing
                    Colunas = TableLayoutPanel6.ColumnStyles.Item(2)
                    Colunas.SizeType = SizeType.Percent
                    Colunas.Width = 0
                    Colunas = Nothing
                End If
            Catch ex As Exception

            End Try


            lblOrientacao.Text = "AGUARDE A ORIENTAÇÃO!!!"


        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnLerPeso_Click(sender As Object, e As EventArgs) Handles btnLerPeso.Click


    End Sub
    ''' <summary>
    ''' Remembered so that atualizaListaCOMs can reselect this port after rebuilding the list.
    ''' </summary>
    Private Sub comboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles comboBox1.SelectedIndexChanged
        Try
            PortaComSelecionada = comboBox1.Text
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' PesoPadrao rewrites the text, which raises this handler again; the nested pass formats an
    ''' already formatted weight to the same text. The caret is moved to the end so typed digits
    ''' keep entering from the right, and then the total is recomputed.
    ''' </summary>
    Private Sub txtPesoDireto_TextChanged(sender As Object, e As EventArgs) Handles txtPesoDireto.TextChanged
        Try
            PesoPadrao(txtPesoDireto)
            txtPesoDireto.SelectionStart = txtPesoDireto.Text.Length
            SomarProduto()
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Total is price per kilo times weight, written with "N2". That assignment raises
    ''' txtValorTotal_TextChanged, which passes the text through Moeda. Text that cannot be parsed
    ''' in either field leaves the total unchanged.
    ''' </summary>
    Public Sub SomarProduto()
        Try
            Dim Valor As Double = CDec(txtValorKg.Text)
            Dim Peso As Double = CDec(txtPesoDireto.Text.Replace(" ", ""))

            ' Example: 40,00 per kilo times 0,250 kg gives 10, written as "10,00". Moeda then
            ' strips it to "1000" and divides by 100, which gives "10,00" again.
            Dim Total As Double = Valor * Peso

            txtValorTotal.Text = Total.ToString("N2")

        Catch ex As Exception
        End Try

    End Sub


    ''' <summary>
    ''' Creates the six fonts kept in fields. ImpressaoPeso and every PrintPage call it, so each
    ''' page gets new font objects.
    ''' </summary>
    Private Sub IniciarFontes()
        Try
            'Definição das fontes
            FonteNegrito = New System.Drawing.Font("Letter Gothic", 9, FontStyle.Bold)
            FonteTitulo = New System.Drawing.Font("Arial", 11, FontStyle.Bold)
            FonteSubtitulo = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
            FonteRodape = New System.Drawing.Font("Letter Gothic", 7)
            FonteNormal = New System.Drawing.Font("Letter Gothic", 8)
            FonteSublinhada = New System.Drawing.Font("Letter Gothic", 8, FontStyle.Underline)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Left-pads a product code with zeros to four characters, judged by its trimmed length. "7"
    ''' gives "0007" and "123" gives "0123"; codes of four or more characters, and empty ones, come
    ''' back unchanged.
    ''' </summary>
    Private Function QuantidadeCodigoProduto(entrada)
        Dim retorno As String = "0"

        If entrada.Trim.Length = 1 Then
            entrada = "000" & entrada

        ElseIf entrada.Trim.Length = 2 Then
            entrada = "00" & entrada

        ElseIf entrada.Trim.Length = 3 Then
            entrada = "0" & entrada
        End If

        retorno = entrada

        Return retorno
    End Function


    ''' <summary>
    ''' Turns a formatted amount into eight digits by removing separators and spaces and adding
    ''' zeros on the left, so "16,07" becomes "1607" and then "00001607". Longer results are
    ''' returned as they are.
    ''' </summary>
    Private Function QuantidadeValorProduto(entrada)
        entrada = entrada.replace(",", "").replace(".", "").replace(" ", "")

        Dim retorno As String = "0"

        If entrada.Trim.Length = 1 Then
            entrada = "0000000" & entrada

        ElseIf entrada.Trim.Length = 2 Then
            entrada = "000000" & entrada

        ElseIf entrada.Trim.Length = 3 Then
            entrada = "00000" & entrada

        ElseIf entrada.Trim.Length = 4 Then
            entrada = "0000" & entrada

        ElseIf entrada.Trim.Length = 5 Then
            entrada = "000" & entrada

        ElseIf entrada.Trim.Length = 6 Then
            entrada = "00" & entrada

        ElseIf entrada.Trim.Length = 7 Then
            entrada = "0" & entrada
        End If

        retorno = entrada

        Return retorno
    End Function

    ''' <summary>
    ''' Builds the ticket text and the barcode value "2" + four-digit code + eight-digit total.
    ''' Example: code "7" and total "10,00" give "2" + "0007" + "00001000" = "2000700001000". The
    ''' marker lines "cabecalho:", "produtos:" and "rodapé:" select how PrintPage draws the lines
    ''' after them.
    ''' </summary>
    Private Sub TesteImpressao()

        Dim Agora As String = Date.Now.ToString("dd/MM/yyyy")
        Dim horas As String = Date.Now.ToString("HH:mm:ss")
        Dim s As String
        Dim codigo As String
        Dim VALOR_TOTAL As String


        Dim CodeBar As String
        s = "2"

        codigo = QuantidadeCodigoProduto(txtCodigo.Text)
        VALOR_TOTAL = QuantidadeValorProduto(txtValorTotal.Text)

        CodeBar = s & codigo & VALOR_TOTAL


        ' The text starts with a carriage return and line feed, so the first element PrintPage
        ' gets from its split is empty and is drawn under whatever TipoImpressao the caller set.
        ' The "TL-" prefix marks the centered title, and the "-----" lines become separators.
        Try


            ' The PV- line must keep weight, price per kilo and total separated by two "/", since
            ' ImprimirProdutosLinha splits it on them. It drops three characters after each product
            ' prefix, so these lines put three spaces there.
            Texto_Impressao = Chr(13) & Chr(10) _
            & "cabecalho:" & Chr(13) & Chr(10) _
            & "Apresentar essa impressão no caixa," & Chr(13) & Chr(10) _
            & "A não apresentação será cobrado por" & Chr(13) & Chr(10) _
            & "por self-service" & Chr(13) & Chr(10) _
            & "-----" & Chr(13) & Chr(10) _
            & "TL-PRODUTO BALANÇA" _
            & Chr(13) & Chr(10) _
            & "-----" & Chr(13) & Chr(10) _
            & "Data: " & Agora & "     Hora: " & horas _
            & Chr(13) & Chr(10) _
            & "-----" & Chr(13) & Chr(10) _
            & "produtos:" & Chr(13) & Chr(10) _
            & "PC-   Codigo Produto: " & txtCodigo.Text & Chr(13) & Chr(10) _
            & "PQ-   Peso:   " & txtPesoDireto.Text & Chr(13) & Chr(10) _
            & "PD-   Produto: " & txtNomeProduto.Text & Chr(13) & Chr(10) _
            & "PV-              " & txtPesoDireto.Text & " / " & txtValorKg.Text & " / " & txtValorTotal.Text _
            & Chr(13) & Chr(10) _
            & "-----" & Chr(13) & Chr(10) _
            & "rodapé:" & Chr(13) & Chr(10) _
            & "codigo barras: " & CodeBar & Chr(13) & Chr(10) _
            & Chr(13) & Chr(10) _
            & " "

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Shows the ticket in a maximized preview instead of printing it. Layout values come from the
    ''' text boxes through Int, so a non-numeric entry throws and the Catch ends the method without
    ''' showing anything.
    ''' </summary>
    Sub VisualizarImpressao()
        Try
            TesteImpressao()

            'Obtem os parâmetros de configuração do relatório
            PrimeiraColuna_ = Int(txtPrimeiraColuna.Text)
            TamanhoCabecalho_ = Int(txtTamanhoCabecalho.Text)
            LarguraImpressao_ = Int(txtLarguraImpressao.Text)
            QuantidadeColuna_ = Int(txtQuantidadeColuna.Text)
            If CheckBoxNegCabecalho.Checked = True Then
                NegCabecalho_ = "s"
            Else
                NegCabecalho_ = ""
            End If
            ' Define uma caneta
            CanetaDaImpressora = New System.Drawing.Pen(Drawing.Color.Black, 1)

            ' Example: a width of 80 becomes 70, Bobina = Math.Round(70 × 3.77) =
            ' Math.Round(263.9) = 264, and the paper is 264 + 20 = 284 wide.
            LarguraImpressao_ = LarguraImpressao_ - 10

            Bobina = Math.Round(LarguraImpressao_ * 3.77, 0)
            LarguraPapel_ = Bobina + 20
            Dim ds As System.Drawing.Printing.PaperSize
            ' PaperSize takes hundredths of an inch, so a height of 90000 gives a page long enough
            ' to hold the whole ticket as one page.
            ds = New PaperSize("personal", LarguraPapel_, 90000)

            ' Define a folha de impressão com a descricao personal
            PrintDocument1.DefaultPageSettings.PaperSize = ds

            'Conecta a caixa de diálogo com o documento
            PrintDialog1.Document = PrintDocument1

            ' These fonts and the "cabecalho:" section must be set before PrintPage reads the
            ' first, empty, line of the text, which it draws before meeting any marker.
            TamanhoFonte = TamanhoCabecalho_
            FonteImpressao = New Font("Arial", TamanhoFonte, System.Drawing.FontStyle.Bold)
            FonteImpressaoLinha = New Font("Arial", TamanhoFonte)
            TipoImpressao = "cabecalho:"
            _texto = Texto_Impressao
            ' The preview dialog raises PrintPage itself to render the ticket, and it is disposed
            ' once closed.
            Dim ppd As New PrintPreviewDialog
            With ppd
                .Document = PrintDocument1
                .Text = "ENTREGA"
                .WindowState = FormWindowState.Maximized
                .PrintPreviewControl.Zoom = 1
                .FormBorderStyle = FormBorderStyle.Fixed3D
                .ShowDialog()
                .Dispose()
            End With



        Catch ex As Exception
        End Try

    End Sub

    Private Sub btntesteImpressao_Click(sender As Object, e As EventArgs) Handles btntesteImpressao.Click

        ImpressaoPeso()


    End Sub

    ''' <summary>
    ''' Prints the ticket. With the preview box checked it goes to VisualizarImpressao; otherwise it
    ''' requires a chosen printer, repeats the same layout setup and prints to that printer without
    ''' a dialog. Any exception is shown in a message box.
    ''' </summary>
    Private Sub ImpressaoPeso()

        Try
            IniciarFontes()
            If cbxVisualizar.Checked Then
                VisualizarImpressao()

            Else

                If impressoraComboBox.Text = "" Then
                    MsgBox("É obrigatorio selecionar uma impressora do windows para realizar a impressão!")

                Else
                    TesteImpressao()

                    'Obtem os parâmetros de configuração do relatório
                    PrimeiraColuna_ = txtPrimeiraColuna.Text
                    ' The text box values are converted implicitly; a non-numeric value throws and
                    ' reaches the message box in the outer Catch.
                    TamanhoCabecalho_ = txtTamanhoCabecalho.Text
                    LarguraImpressao_ = Int(txtLarguraImpressao.Text)
                    QuantidadeColuna_ = Int(txtQuantidadeColuna.Text)


                    'Conecta a caixa de diálogo com o documento
                    PrintDialog1.Document = PrintDocument1

                    TamanhoFonte = TamanhoCabecalho_
                    FonteImpressao = New Font("Arial", TamanhoFonte, System.Drawing.FontStyle.Bold)
                    FonteImpressaoLinha = New Font("Arial", TamanhoFonte)
                    TipoImpressao = "cabecalho:"
                    _texto = Texto_Impressao

                    Dim pd As New PrintDocument
                    Dim Controlador2 As PrintController
                    ' StandardPrintController prints without showing the page-progress dialog.
                    Controlador2 = New StandardPrintController

                    ' Define uma caneta
                    CanetaDaImpressora = New System.Drawing.Pen(Drawing.Color.Black, 1)


                    ' Remove uma quantidade de margem de impressão segura
                    LarguraImpressao_ = LarguraImpressao_ - 10

                    Bobina = Math.Round(LarguraImpressao_ * 3.77, 0)
                    LarguraPapel_ = Bobina + 20
                    Dim ds As System.Drawing.Printing.PaperSize
                    ds = New PaperSize("personal", LarguraPapel_, 90000)

                    ' Define a folha de impressão com a descricao personal
                    PrintDocument1.DefaultPageSettings.PaperSize = ds
                    PrintDocument1.PrintController = Controlador2
                    ' The printer comes from the selected item. If nothing is selected,
                    ' SelectedItem is Nothing, ToString throws and the error message is shown.
                    PrintDocument1.PrinterSettings.PrinterName = impressoraComboBox.SelectedItem.ToString()


                    ' Print raises PrintDocument1_PrintPage before it returns.
                    PrintDocument1.Print()

                    ' Verifica se tem que cortar o papel
                    If cbxCorteAuxiliar.Checked Then
                        If (cbxImpressoraGrupo.Text <> "") Then

                            Dim pathPrintReport As String = "\\" & nomePc & "\" & impressoraComboBox.Text
                            Dim nomerelatoriodaimpressoraescolhida As String = cbxImpressoraGrupo.Text
                            Dim SaltosCorte As Integer = 3
                            If IsNumeric(txtSaltoCorte.Text) Then
                                SaltosCorte = txtSaltoCorte.Text
                            End If
                        End If

                    End If

                End If
            End If

        Catch ex As Exception
            MsgBox("erro; " & ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Draws one header line. Lines starting with "---" become separators, lines starting with
    ''' "TL-" lose the prefix and are centered in FonteImpressao, and any other line is drawn
    ''' plainly at PrimeiraColuna_. Each case advances Linha_.
    ''' </summary>
    Private Sub ImprimirCabecalhoLinha(ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByVal LinhaTexto As String)
        Try
            ' Verifica se está solicitando o Corte de Linha
            Try
                ' VB's And evaluates both sides, so a line shorter than three characters throws in
                ' Substring. The inner Catch then draws it as plain text, so empty lines still
                ' move Linha_ down.
                If LinhaTexto.Length >= 3 And LinhaTexto.Substring(0, 3) = "---" Then
                    If ComandoCorte_ = "s" Then
                        Dim LinhaDeCorte = "-----------------------------------------"
                        e.Graphics.DrawString(LinhaDeCorte, FonteRodape, Brushes.Black, 5, Linha_, New System.Drawing.StringFormat)
                        ' Define o nova Linha 
                        Linha_ += FonteRodape.Height + 2
                    Else
                        'Desenha uma linha tracejada de quadro a quadro
                        e.Graphics.DrawLine(CanetaDaImpressora, PrimeiraColuna_, Linha_, Bobina, Linha_)
                        Linha_ += 5
                    End If
                ElseIf LinhaTexto.Length >= 3 And LinhaTexto.Substring(0, 3) = "TL-" Then

                    LinhaTexto = LinhaTexto.Remove(0, 3)

                    ' End Using disposes the shared FonteImpressao. PrintPage recreates it when
                    ' the next marker line arrives, and that has to happen before it is drawn with
                    ' again.
                    Using Fonte = FonteImpressao

                        Dim sf As New StringFormat
                        sf.Alignment = StringAlignment.Center
                        Dim Pincel As SolidBrush = New SolidBrush(Color.Black)
                        ' Centering shift: x = QuantidadeColuna_ − text length − PrimeiraColuna_,
                        ' and the rectangle moves by PageBounds.X − x. With X 0, 40 columns, first
                        ' column 5 and "PRODUTO BALANÇA" (15 characters), x is 20 and the centered
                        ' rectangle starts at −20.
                        Dim formatArea As RectangleF = New RectangleF(CSng(e.PageBounds.X), CSng(e.PageBounds.Y), CSng(LarguraPapel_ - (LarguraPapel_ / 10)), CSng(e.PageBounds.Height))

                        Dim x As Integer
                        x = LinhaTexto.Length
                        x = QuantidadeColuna_ - x - PrimeiraColuna_

                        formatArea.X = formatArea.X + (formatArea.X - x)
                        formatArea.Y = formatArea.Y + Linha_
                        e.Graphics.DrawString(LinhaTexto, Fonte, Pincel, formatArea, sf)
                        ' Define o nova Linha 
                        Linha_ += FonteImpressaoLinha.Height + 2
                    End Using
                Else

                    ' Imprime a linha
                    e.Graphics.DrawString(LinhaTexto, FonteImpressaoLinha, Brushes.Black, CSng(PrimeiraColuna_), Linha_, New System.Drawing.StringFormat)
                    ' Define o nova Linha 
                    Linha_ += FonteImpressaoLinha.Height + 2

                End If
            Catch ex As Exception
                e.Graphics.DrawString(LinhaTexto, FonteImpressaoLinha, Brushes.Black, CSng(PrimeiraColuna_), Linha_, New System.Drawing.StringFormat)
                ' Define o nova Linha 
                Linha_ += FonteImpressaoLinha.Height + 2
            End Try

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Handles the same three cases as ImprimirCabecalhoLinha, for client lines. Unlike it, an
    ''' exception raised inside the inner Catch is rethrown to PrintPage, whose per-line Catch then
    ''' skips the line.
    ''' </summary>
    Private Sub ImprimirDadosCliente(ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByVal LinhaTexto As String)
        Try
            ' Verifica se está solicitando o Corte de Linha
            Try
                If LinhaTexto.Length >= 3 And LinhaTexto.Substring(0, 3) = "---" Then
                    If ComandoCorte_ = "s" Then
                        Dim LinhaDeCorte = "-----------------------------------------"
                        e.Graphics.DrawString(LinhaDeCorte, FonteRodape, Brushes.Black, 5, Linha_, New System.Drawing.StringFormat)
                        ' Define o nova Linha 
                        Linha_ += FonteRodape.Height + 2
                    Else
                        'Desenha uma linha tracejada de quadro a quadro
                        e.Graphics.DrawLine(CanetaDaImpressora, PrimeiraColuna_, Linha_, Bobina, Linha_)
                        Linha_ += 5
                    End If
                ElseIf LinhaTexto.Length >= 3 And LinhaTexto.Substring(0, 3) = "TL-" Then

                    LinhaTexto = LinhaTexto.Remove(0, 3)

                    Using Fonte = FonteImpressao

                        Dim sf As New StringFormat
                        sf.Alignment = StringAlignment.Center
                        Dim Pincel As SolidBrush = New SolidBrush(Color.Black)
                        Dim formatArea As RectangleF = New RectangleF(CSng(e.PageBounds.X), CSng(e.PageBounds.Y), CSng(LarguraPapel_ - (LarguraPapel_ / 10)), CSng(e.PageBounds.Height))

                        Dim x As Integer
                        x = LinhaTexto.Length
                        x = QuantidadeColuna_ - x - PrimeiraColuna_

                        formatArea.X = formatArea.X + (formatArea.X - x)
                        formatArea.Y = formatArea.Y + Linha_
                        e.Graphics.DrawString(LinhaTexto, Fonte, Pincel, formatArea, sf)
                        ' Define o nova Linha 
                        Linha_ += FonteImpressaoLinha.Height + 2
                    End Using
                Else

                    ' Imprime a linha
                    e.Graphics.DrawString(LinhaTexto, FonteImpressaoLinha, Brushes.Black, PrimeiraColuna_, Linha_, New System.Drawing.StringFormat)
                    ' Define o nova Linha 
                    Linha_ += FonteImpressaoLinha.Height + 2

                End If
            Catch ex As Exception
                e.Graphics.DrawString(LinhaTexto, FonteImpressaoLinha, Brushes.Black, PrimeiraColuna_, Linha_, New System.Drawing.StringFormat)
                ' Define o nova Linha 
                Linha_ += FonteImpressaoLinha.Height + 2
            End Try

        Catch ex As Exception
            Throw
        End Try
    End Sub


    ''' <summary>
    ''' Draws one product line, chosen by its prefix: "---" separators, the uppercased "PRODUTOS:"
    ''' marker as a centered title followed by a separator, "PC-" code, "PQ-" weight, wrapped "PD-"
    ''' name and "PO-" notes, and "PV-" as a right-aligned price line. Unrecognized lines print
    ''' plainly, and any failure prints the raw line through the Catch.
    ''' </summary>
    Private Sub ImprimirProdutosLinha(ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByVal Linhatexto As String)
        Dim item As Decimal = 0
        Dim precounitariobruto As Decimal = 0
        Dim precolinha As Decimal = 0
        Dim QuantidadeMaximaColuna As Short = 0
        Try
            ' Define o tamanho da retaguarda das colunas
            Dim Retaguarda As Integer = QuantidadeColuna_ - 3
            Try

                ' Verifica se está solicitando o Corte de Linha
                If Linhatexto.Length >= 3 And Linhatexto.Substring(0, 3) = "---" Then
                    If ComandoCorte_ = "s" Then
                        Dim LinhaDeCorte = "-----------------------------------------"
                        e.Graphics.DrawString(LinhaDeCorte, FonteRodape, Brushes.Black, 5, Linha_, New System.Drawing.StringFormat)
                        ' Define o nova Linha 
                        Linha_ += FonteRodape.Height + 2
                    Else
                        'Desenha uma linha tracejada de quadro a quadro
                        e.Graphics.DrawLine(CanetaDaImpressora, PrimeiraColuna_, Linha_, Bobina, Linha_)
                        Linha_ += 5
                    End If

                Else
                    ' Imprimie a separação do cabeçalho
                    If (Linhatexto = "PRODUTOS:") Then
                        ' The title font is bold or regular according to NegCabecalho_, at
                        ' TamanhoCabecalho_ points.
                        Dim Fonte = New Font("Arial", CSng(TamanhoCabecalho_), (System.Drawing.FontStyle.Bold), GraphicsUnit.Point)
                        If (NegCabecalho_ = "s") Then
                            Fonte = New Font("Arial", CSng(TamanhoCabecalho_), (System.Drawing.FontStyle.Bold), GraphicsUnit.Point)
                        Else
                            Fonte = New Font("Arial", CSng(TamanhoCabecalho_), System.Drawing.FontStyle.Regular, GraphicsUnit.Point)
                        End If

                        Dim texto = Linhatexto
                        Dim sf As New StringFormat
                        sf.Alignment = StringAlignment.Center
                        Dim Pincel As SolidBrush = New SolidBrush(Color.Black)
                        Dim formatArea As RectangleF = New RectangleF(CSng(e.PageBounds.X), CSng(e.PageBounds.Y), CSng(LarguraPapel_ - (LarguraPapel_ / 10)), CSng(e.PageBounds.Height))

                        Dim x As Integer
                        x = texto.Length
                        x = QuantidadeColuna_ - x - PrimeiraColuna_

                        formatArea.X = formatArea.X + (formatArea.X - x)
                        formatArea.Y = formatArea.Y + Linha_
                        e.Graphics.DrawString(texto, Fonte, Pincel, formatArea, sf)
                        ' Define o nova Linha 

                        Linha_ += Fonte.Height + 2
                        If ComandoCorte_ = "s" Then
                            Dim LinhaDeCorte = "-----------------------------------------"
                            e.Graphics.DrawString(LinhaDeCorte, FonteRodape, Brushes.Black, 5, Linha_, New System.Drawing.StringFormat)
                            ' Define o nova Linha 
                            Linha_ += FonteRodape.Height + 2
                        Else
                            'Desenha uma linha tracejada de quadro a quadro
                            e.Graphics.DrawLine(CanetaDaImpressora, PrimeiraColuna_, Linha_, Bobina, Linha_)
                            Linha_ += 5
                        End If


                    ElseIf Linhatexto.Substring(0, 3) = "PQ-" Then
                        Dim textoLido As String
                        ' Replace drops the prefix, and Remove(0, 3) drops the three spaces
                        ' TesteImpressao puts after it, so "PQ-   Peso:   0,350" becomes "Peso:
                        ' 0,350".
                        textoLido = Linhatexto.Replace("PQ-", "")
                        Dim textoLidoTit As String = textoLido.Remove(0, 3)
                        Dim texto = textoLidoTit
                        ' Imprime a Tag Hortifrutigranjeiro identificado com PQ
                        Dim Fonte = New Font("Arial", CSng(TamDescProduto_), (System.Drawing.FontStyle.Bold), GraphicsUnit.Point)
                        If (NegDescProduto_ = "s") Then
                            Fonte = New Font("Arial", CSng(TamDescProduto_), (System.Drawing.FontStyle.Bold), GraphicsUnit.Point)
                        Else
                            Fonte = New Font("Arial", CSng(TamDescProduto_), System.Drawing.FontStyle.Regular, GraphicsUnit.Point)
                        End If
                        Dim sf As New StringFormat
                        sf.Alignment = StringAlignment.Near
                        Dim Pincel As SolidBrush = New SolidBrush(Color.Black)
                        Dim formatArea As RectangleF = New RectangleF(CSng(e.PageBounds.X), CSng(e.PageBounds.Y), CSng(LarguraPapel_ - (LarguraPapel_ / 10)), CSng(e.PageBounds.Height))

                        Dim x = PrimeiraColuna_
                        ' X becomes twice PageBounds.X plus PrimeiraColuna_; with X 0 and a first
                        ' column of 5, the text starts at 5.
                        formatArea.X = formatArea.X + (formatArea.X + x)
                        formatArea.Y = formatArea.Y + Linha_
                        e.Graphics.DrawString(texto, Fonte, Pincel, formatArea, sf)

                        QuantidadeMaximaColuna = QuantidadeMaximaColuna + 1


                        ' Define o nova Linha 
                        Linha_ += Fonte.Height + 2


                    ElseIf Linhatexto.Substring(0, 3) = "PC-" Then
                        Dim textoLido As String
                        textoLido = Linhatexto.Replace("PC-", "")
                        Dim textoLidoTit As String = textoLido.Remove(0, 3)
                        Dim texto = textoLidoTit
                        Dim Fonte = New Font("Arial", CSng(TamCodProduto_), (System.Drawing.FontStyle.Bold), GraphicsUnit.Point)
                        If (NegCodProduto_ = "s") Then
                            Fonte = New Font("Arial", CSng(TamCodProduto_), (System.Drawing.FontStyle.Bold), GraphicsUnit.Point)
                        Else
                            Fonte = New Font("Arial", CSng(TamCodProduto_), System.Drawing.FontStyle.Regular, GraphicsUnit.Point)
                        End If
                        Dim sf As New StringFormat
                        sf.Alignment = StringAlignment.Near
                        Dim Pincel As SolidBrush = New SolidBrush(Color.Black)
                        Dim formatArea As RectangleF = New RectangleF(CSng(e.PageBounds.X), CSng(e.PageBounds.Y), CSng(LarguraPapel_ - (LarguraPapel_ / 10)), CSng(e.PageBounds.Height))
                        Dim x = PrimeiraColuna_
                        formatArea.X = formatArea.X + (formatArea.X + x)
                        formatArea.Y = formatArea.Y + Linha_
                        e.Graphics.DrawString(texto, Fonte, Pincel, formatArea, sf)
                        ' Define o nova Linha 
                        Linha_ += Fonte.Height + 2
                    ElseIf Linhatexto.Substring(0, 3) = "PD-" Then
                        ' Description lines are wrapped to QuantidadeColuna_ minus a size
                        ' allowance, and each resulting line is drawn on its own row.
                        Dim textoLido As String
                        textoLido = Linhatexto.Replace("PD-", "")
                        Dim texto As String = textoLido.Remove(0, 3)
                        Dim AcrescentarLinhas As Integer = 0
                        Dim Fonte = New Font("Arial", TamDescProduto_, (System.Drawing.FontStyle.Bold), GraphicsUnit.Point)
                        If (NegDescProduto_ = "s") Then
                            Fonte = New Font("Arial", TamDescProduto_, (System.Drawing.FontStyle.Bold), GraphicsUnit.Point)
                            AcrescentarLinhas = AcrescentarLinhas + 1
                        Else
                            Fonte = New Font("Arial", CSng(TamDescProduto_), System.Drawing.FontStyle.Regular, GraphicsUnit.Point)
                        End If
                        ' The allowance is TamDescProduto_ / 3 stored as an Integer, replacing any
                        ' earlier value. Size 9 gives 3, so 40 columns wrap at 37 characters.
                        AcrescentarLinhas = TamDescProduto_ / 3
                        Dim textoLimitado As String = LimitarQuararentaLetraLinha(texto, QuantidadeColuna_ - AcrescentarLinhas)
                        ' Wrapped lines are joined with a carriage return and line feed. After the
                        ' split on the carriage return, every piece but the first begins with a
                        ' line feed, which is removed before drawing.
                        Dim linhas As String() = textoLimitado.Split(Chr(13))
                        Dim contador As Integer = 0
                        For Each linha As String In linhas
                            Dim valor As String = linha
                            If contador > 0 Then
                                valor = linha.Replace(Chr(10), "")

                            End If
                            e.Graphics.DrawString(valor, Fonte, Brushes.Black, CSng(PrimeiraColuna_), Linha_, New System.Drawing.StringFormat)
                            ' Define o nova Linha 
                            Linha_ += Fonte.Height + 2
                            contador = contador + 1
                        Next


                    ElseIf Linhatexto.Substring(0, 3) = "PO-" Then

                        Dim textoLido As String
                        textoLido = Linhatexto.Replace("PO-", "")
                        Dim texto As String = textoLido.Remove(0, 3)

                        Dim AcrescentarLinhas As Integer = 0
                        Dim Fonte = New Font("Arial", TamObsProduto_, (System.Drawing.FontStyle.Bold), GraphicsUnit.Point)
                        If (NegObsProduto_ = "s") Then
                            Fonte = New Font("Arial", TamObsProduto_, (System.Drawing.FontStyle.Bold), GraphicsUnit.Point)
                            AcrescentarLinhas += 1
                        Else
                            Fonte = New Font("Arial", TamObsProduto_, System.Drawing.FontStyle.Regular, GraphicsUnit.Point)
                        End If

                        ' Notes reserve Ceiling(TamObsProduto_ / 3) columns, plus one when bold.
                        ' Size 9 in bold gives 4, so 40 columns wrap at 36.
                        AcrescentarLinhas = AcrescentarLinhas + Math.Ceiling(TamObsProduto_ / 3)

                        Dim textoLimitado As String = LimitarQuararentaLetraLinha(texto, QuantidadeColuna_ - AcrescentarLinhas)
                        Dim linhas As String() = textoLimitado.Split(Chr(13))
                        Dim contador As Integer = 0
                        For Each linha As String In linhas
                            Dim valor As String = linha
                            If contador > 0 Then
                                valor = linha.Replace(Chr(10), "")

                            End If
                            e.Graphics.DrawString(valor, Fonte, Brushes.Black, CSng(PrimeiraColuna_), Linha_, New System.Drawing.StringFormat)
                            ' Define o nova Linha 
                            Linha_ += Fonte.Height + 2
                            contador = contador + 1
                        Next


                    ElseIf Linhatexto.Substring(0, 3) = "PV-" Then
                        Dim Textopreco As String
                        Dim textoLido As String
                        Dim Precounitario As String
                        Dim Peso As String
                        Dim Total As String
                        textoLido = Linhatexto.Replace("PV-", "")
                        Dim tt As String = textoLido.Remove(0, 3)
                        Dim divisaolinha As String = tt.Replace(" ", "")
                        Peso = divisaolinha.Split("/")(0).ToString
                        Precounitario = divisaolinha.Split("/")(1).ToString
                        Total = divisaolinha.Split("/")(2).ToString

                        Dim p = Peso & "  X  " & Precounitario & "   " & Total
                        Dim Fonte = New Font("Arial", 9, (System.Drawing.FontStyle.Bold), GraphicsUnit.Point)
                        If (NegVlrProduto_ = "s") Then
                            Fonte = New Font("Arial", 9, (System.Drawing.FontStyle.Bold), GraphicsUnit.Point)
                        Else
                            Fonte = New Font("Arial", 9, System.Drawing.FontStyle.Bold, GraphicsUnit.Point)
                        End If
                        Dim sf As New StringFormat
                        sf.Alignment = StringAlignment.Far
                        Dim Pincel As SolidBrush = New SolidBrush(Color.Black)
                        ' Right alignment in a rectangle two thirds of the paper wide ends the
                        ' amounts at that point; with PageBounds.X 0, doubling X leaves it at 0.
                        Dim formatArea As RectangleF = New RectangleF(CSng(e.PageBounds.X), CSng(e.PageBounds.Y), CSng(LarguraPapel_ - (LarguraPapel_ / 3)), CSng(e.PageBounds.Height))
                        formatArea.X = formatArea.X + formatArea.X
                        formatArea.Y = formatArea.Y + Linha_
                        e.Graphics.DrawString(p, Fonte, Pincel, formatArea, sf)
                        ' Define o nova Linha 
                        Linha_ += Fonte.Height + 2



                    Else

                        Dim txt As String = Linhatexto
                        e.Graphics.DrawString(txt, FonteImpressaoLinha, Brushes.Black, CSng(PrimeiraColuna_), Linha_, New System.Drawing.StringFormat)
                        ' Define o nova Linha 
                        Linha_ += FonteImpressaoLinha.Height + 2
                    End If
                End If

            Catch ex As Exception
                Dim txt As String = Linhatexto
                e.Graphics.DrawString(txt, FonteImpressaoLinha, Brushes.Black, CSng(PrimeiraColuna_), Linha_, New System.Drawing.StringFormat)
                ' Define o nova Linha 
                Linha_ += FonteImpressaoLinha.Height + 2

            End Try

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Hard-wraps text. Each line separated by carriage returns is cut into chunks of at most
    ''' QuantidadeColuna characters, and chunks and lines are joined with a carriage return and line
    ''' feed. Example with a limit of 37: an 80-character line becomes lines of 37, 37 and 6.
    ''' </summary>
    Public Function LimitarQuararentaLetraLinha(EntradaTexto, QuantidadeColuna)
        Dim Resultado As String = ""
        ' A positive limit is expected. With a negative one, Substring throws and the Catch
        ' returns an empty string.
        Dim LimiteCaracteres As Integer = CInt(QuantidadeColuna)
        Try
            Dim fimtexto = ""
            Dim TextoEntrada = CStr(EntradaTexto)
            Dim linhas As String() = TextoEntrada.Split(Chr(13))
            Dim contador As Integer = 0
            For Each linha As String In linhas
                Dim TextoLimitado = linha
                TextoLimitado = TextoLimitado.Replace(Chr(13), "")
                TextoLimitado = TextoLimitado.Replace(Chr(10), "")
                Dim RetornoTextoLimitado As String = ""
                Dim LinhaTexto As String = TextoLimitado
                Dim RetornoTexto As String = TextoLimitado
                Dim itemtexto = LinhaTexto
                Dim QuantidadeItem As Integer = 0

                ' Splits off the first chunk; a shorter non-empty line is taken whole and leaves
                ' nothing for the loop.
                If itemtexto.Length >= LimiteCaracteres Then
                    RetornoTexto = TextoLimitado.Substring(0, LimiteCaracteres)
                    itemtexto = TextoLimitado.Remove(0, LimiteCaracteres)

                Else
                    If itemtexto.Length > 0 Then
                        QuantidadeItem = itemtexto.Length
                        RetornoTexto = TextoLimitado
                        itemtexto = TextoLimitado.Remove(0, QuantidadeItem)
                    End If

                End If
                RetornoTextoLimitado = RetornoTexto
                ' Each pass takes one more chunk of at most the limit from the remainder and
                ' appends it after a line break, until nothing remains.
                Do
                    QuantidadeItem = itemtexto.Length
                    If QuantidadeItem > 0 Then
                        If QuantidadeItem >= LimiteCaracteres Then
                            Dim RetornoTextoParte2 As String

                            RetornoTextoParte2 = itemtexto.Substring(0, LimiteCaracteres)
                            itemtexto = itemtexto.Remove(0, LimiteCaracteres)

                            If RetornoTextoLimitado = "" Then
                                RetornoTextoLimitado = RetornoTextoParte2
                            Else
                                RetornoTextoLimitado = RetornoTextoLimitado & Chr(13) & Chr(10) & RetornoTextoParte2
                            End If

                        Else
                            If itemtexto <> "" Then
                                If RetornoTextoLimitado = "" Then
                                    RetornoTextoLimitado = itemtexto
                                Else
                                    RetornoTextoLimitado = RetornoTextoLimitado & Chr(13) & Chr(10) & itemtexto
                                End If
                                itemtexto = itemtexto.Remove(0, QuantidadeItem)
                            End If
                        End If
                    End If
                    QuantidadeItem = itemtexto.Length
                Loop While QuantidadeItem > 0
                ' A blank line contributes an empty chunk. While fimtexto is still empty, the next
                ' line replaces it, so a leading blank line disappears while later ones leave an
                ' empty row.
                If fimtexto = "" Then
                    fimtexto = RetornoTextoLimitado
                Else
                    fimtexto = fimtexto & Chr(13) & Chr(10) & RetornoTextoLimitado
                End If

                contador = contador + 1
            Next
            Resultado = fimtexto
        Catch ex As Exception

        End Try
        Return Resultado
    End Function


    ''' <summary>
    ''' Draws a totals line. The "VALORESTOTAIS:" marker is centered in FonteImpressao, and
    ''' separators are handled as elsewhere. Other lines are split on "R": the label before it
    ''' prints left-aligned, and each later piece prints right-aligned on the same row with "$"
    ''' removed. Example: "Total R$ 14,00" prints "Total " on the left and " 14,00" on the right.
    ''' </summary>
    Private Sub ImprimirValoresTotais(ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByVal LinhaTexto As String)
        Try
            ' Verifica se está solicitando o Corte de Linha
            Try
                If LinhaTexto.Length >= 3 And LinhaTexto.Substring(0, 3) = "---" Then
                    If ComandoCorte_ = "s" Then
                        Dim LinhaDeCorte = "-----------------------------------------"
                        e.Graphics.DrawString(LinhaDeCorte, FonteRodape, Brushes.Black, 5, Linha_, New System.Drawing.StringFormat)
                        ' Define o nova Linha 
                        Linha_ += FonteRodape.Height + 2
                    Else
                        'Desenha uma linha tracejada de quadro a quadro
                        e.Graphics.DrawLine(CanetaDaImpressora, PrimeiraColuna_, Linha_, Bobina, Linha_)
                        Linha_ += 5
                    End If
                Else

                    If LinhaTexto.ToUpper = "VALORESTOTAIS:" Then

                        Using Fonte = FonteImpressao


                            Dim sf As New StringFormat
                            sf.Alignment = StringAlignment.Center
                            Dim Pincel As SolidBrush = New SolidBrush(Color.Black)
                            Dim formatArea As RectangleF = New RectangleF(CSng(e.PageBounds.X), CSng(e.PageBounds.Y), CSng(LarguraPapel_ - (LarguraPapel_ / 10)), CSng(e.PageBounds.Height))

                            Dim x As Integer
                            x = LinhaTexto.Length
                            x = QuantidadeColuna_ - x - PrimeiraColuna_

                            formatArea.X = formatArea.X + (formatArea.X - x)
                            formatArea.Y = formatArea.Y + Linha_
                            e.Graphics.DrawString(LinhaTexto, Fonte, Pincel, formatArea, sf)
                            ' Define o nova Linha 
                            Linha_ += FonteImpressaoLinha.Height + 2
                        End Using
                    Else
                        Try
                            Dim Reais As String
                            Dim ContadorPalvraLinha As Integer = 0
                            ' Every capital R splits the line, including any inside the label, and
                            ' each later piece is drawn right-aligned at the same position.
                            For Each pal As String In LinhaTexto.Split("R")
                                ContadorPalvraLinha = ContadorPalvraLinha + 1
                                If ContadorPalvraLinha = 1 Then
                                    Reais = pal

                                    Dim texto = Reais
                                    Using Fonte As New Font("Arial", TamanhoCabecalho_, System.Drawing.FontStyle.Regular, GraphicsUnit.Point)
                                        Dim sf As New StringFormat
                                        sf.Alignment = StringAlignment.Near
                                        Dim Pincel As SolidBrush = New SolidBrush(Color.Black)
                                        Dim formatArea As RectangleF = New RectangleF(CSng(e.PageBounds.X), CSng(e.PageBounds.Y), CSng(LarguraPapel_ - (LarguraPapel_ / 10)), CSng(e.PageBounds.Height))

                                        Dim x As Integer
                                        x = LinhaTexto.Length
                                        formatArea.X = formatArea.X + formatArea.X
                                        formatArea.Y = Linha_
                                        e.Graphics.DrawString(texto, Fonte, Pincel, formatArea, sf)
                                    End Using

                                Else
                                    Dim l As String = pal
                                    Dim Valor As String = l.Replace("$", "")
                                    Dim texto = Valor
                                    Dim Fonte = New Font("Arial", TamVlrProduto_, (System.Drawing.FontStyle.Bold), GraphicsUnit.Point)
                                    If (NegVlrProduto_ = "s") Then
                                        Fonte = New Font("Arial", TamVlrProduto_, (System.Drawing.FontStyle.Bold), GraphicsUnit.Point)
                                    Else
                                        Fonte = New Font("Arial", TamVlrProduto_, System.Drawing.FontStyle.Regular, GraphicsUnit.Point)
                                    End If

                                    Dim sf As New StringFormat
                                    sf.Alignment = StringAlignment.Far
                                    Dim Pincel As SolidBrush = New SolidBrush(Color.Black)
                                    Dim formatArea As RectangleF = New RectangleF(CSng(e.PageBounds.X), CSng(e.PageBounds.Y), CSng(LarguraPapel_ - (LarguraPapel_ / 10)), CSng(e.PageBounds.Height))
                                    formatArea.X = formatArea.X + formatArea.X
                                    formatArea.Y = formatArea.Y + Linha_
                                    e.Graphics.DrawString(texto, Fonte, Pincel, formatArea, sf)
                                End If
                            Next
                            ' Define o nova Linha 
                            Linha_ += FonteImpressaoLinha.Height + 2
                        Catch ex As Exception
                        End Try

                    End If
                End If
            Catch ex As Exception
                e.Graphics.DrawString(LinhaTexto, FonteImpressaoLinha, Brushes.Black, CSng(PrimeiraColuna_), Linha_, New System.Drawing.StringFormat)
                ' Define o nova Linha 
                Linha_ += FonteImpressaoLinha.Height + 2
            End Try

        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Footer lines are drawn left-aligned in Arial two points smaller than TamanhoCabecalho_, so a
    ''' header size of 10 gives 8-point text. The "rodapé:" marker sets FonteImpressaoLinha to the
    ''' same size, so the Linha_ step matches the text.
    ''' </summary>
    Private Sub ImprimirRodapeLinha(ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByVal LinhaTexto As String)
        Try

            ' Verifica se está solicitando o Corte de Linha
            Try
                If LinhaTexto.Length >= 3 And LinhaTexto.Substring(0, 3) = "---" Then
                    If ComandoCorte_ = "s" Then
                        Dim LinhaDeCorte = "-----------------------------------------"
                        e.Graphics.DrawString(LinhaDeCorte, FonteRodape, Brushes.Black, 5, Linha_, New System.Drawing.StringFormat)
                        ' Define o nova Linha 
                        Linha_ += FonteRodape.Height + 2
                    Else
                        'Desenha uma linha tracejada de quadro a quadro
                        e.Graphics.DrawLine(CanetaDaImpressora, PrimeiraColuna_, Linha_, Bobina, Linha_)
                        Linha_ += 5
                    End If
                Else

                    Using Fonte As New Font("Arial", TamanhoCabecalho_ - 2, System.Drawing.FontStyle.Regular, GraphicsUnit.Point)
                        Dim sf As New StringFormat
                        sf.Alignment = StringAlignment.Near
                        Dim Pincel As SolidBrush = New SolidBrush(Color.Black)
                        Dim formatArea As RectangleF = New RectangleF(CSng(e.PageBounds.X), CSng(e.PageBounds.Y), CSng(LarguraPapel_ - (LarguraPapel_ / 10)), CSng(e.PageBounds.Height))

                        Dim x As Integer
                        x = LinhaTexto.Length
                        formatArea.X = formatArea.X + formatArea.X
                        formatArea.Y = Linha_
                        e.Graphics.DrawString(LinhaTexto, Fonte, Pincel, formatArea, sf)
                        ' Define o nova Linha 
                        Linha_ += FonteImpressaoLinha.Height + 2
                    End Using
                End If
            Catch ex As Exception
                e.Graphics.DrawString(LinhaTexto, FonteImpressaoLinha, Brushes.Black, CSng(PrimeiraColuna_), Linha_, New System.Drawing.StringFormat)
                ' Define o nova Linha 
                Linha_ += FonteImpressaoLinha.Height + 2
            End Try


        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Renders _texto on a single page. Lines are split on carriage returns with line feeds
    ''' removed, and a copy without spaces is compared with the section markers, which reset
    ''' TipoImpressao and the section fonts. Each line, including marker lines, then goes to the
    ''' current section's printer, except the "tributos:" marker and sections that draw nothing.
    ''' After the text come the barcode and the footer spacing.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Try
            ' Resetting the cursor on every call lets a preview and a later print both start at
            ' the top.
            Linha_ = 5
            LinhaAtual = 0

            Dim contador As Integer = 0

            IniciarFontes()

            Dim DescProduto As String = ""

            Dim QuantidadeArtigos As Integer = 0

            Dim Le_ As String = _texto

            ' Splitting on the carriage return leaves a line feed at the start of each later
            ' element, which is removed below.
            Dim lista As String() = Le_.Split(Chr(13))

            For Each linha As String In lista
                Try
                    Dim tipopalavra As String
                    Dim strTexto As String

                    strTexto = linha.Replace(Chr(10), "")
                    ' Spaces are removed only to detect markers, so "valores totais:" also
                    ' matches; the drawn text keeps its spaces.
                    tipopalavra = strTexto.Replace(" ", "")
                    If tipopalavra = "cabecalho:" Then
                        TipoImpressao = "cabecalho:"
                        TamanhoFonte = TamanhoCabecalho_
                        If NegCabecalho_ = "s" Then
                            FonteImpressao = New Font("Arial", TamanhoFonte, System.Drawing.FontStyle.Bold)
                            FonteImpressaoLinha = New Font("Arial", TamanhoFonte, System.Drawing.FontStyle.Bold)
                        Else
                            FonteImpressao = New Font("Arial", TamanhoFonte)
                            FonteImpressaoLinha = New Font("Arial", TamanhoFonte)
                        End If


                    ElseIf tipopalavra = "DadosdoCliente:" Then
                        TipoImpressao = "DadosdoCliente:"
                        TamanhoFonte = TamanhoCabecalho_
                        If NegDescProduto_ = "s" Then
                            FonteImpressao = New Font("Arial", TamanhoFonte, System.Drawing.FontStyle.Bold)
                            FonteImpressaoLinha = New Font("Arial", TamanhoFonte, System.Drawing.FontStyle.Bold)
                        Else

                            FonteImpressao = New Font("Arial", TamanhoFonte)
                            FonteImpressaoLinha = New Font("Arial", TamanhoFonte)
                        End If
                    ElseIf tipopalavra = "produtos:" Then
                        TipoImpressao = "produtos:"
                        TamanhoFonte = TamDescProduto_
                        If NegDescProduto_ = "s" Then
                            FonteImpressao = New Font("Arial", TamanhoFonte, System.Drawing.FontStyle.Bold)
                            FonteImpressaoLinha = New Font("Arial", TamanhoFonte, System.Drawing.FontStyle.Bold)
                        Else

                            FonteImpressao = New Font("Arial", TamanhoFonte)
                            FonteImpressaoLinha = New Font("Arial", TamanhoFonte)
                        End If
                    ElseIf tipopalavra = "valorestotais:" Then
                        TipoImpressao = "valorestotais:"
                        TamanhoFonte = TamanhoCabecalho_
                        FonteImpressao = New Font("Arial", TamanhoFonte, System.Drawing.FontStyle.Bold)
                    ElseIf tipopalavra = "pagamentos:" Then
                        TipoImpressao = "pagamentos:"
                        TamanhoFonte = TamanhoCabecalho_
                        FonteImpressao = New Font("Arial", TamanhoFonte, System.Drawing.FontStyle.Bold)
                    ElseIf tipopalavra = "tributos:" Then

                        TipoImpressao = "tributos:"
                        TamanhoFonte = TamanhoCabecalho_ - 1
                        FonteImpressao = New Font("Arial", TamanhoFonte, System.Drawing.FontStyle.Regular)

                    ElseIf tipopalavra = "chaveacesso:" Then

                        TipoImpressao = "chaveacesso:"
                        TamanhoFonte = TamanhoCabecalho_ - 2
                        FonteImpressao = New Font("Arial", TamanhoFonte, System.Drawing.FontStyle.Regular)


                    ElseIf tipopalavra = "rodapé:" Then
                        TipoImpressao = "rodapé:"
                        TamanhoFonte = TamanhoCabecalho_ - 2
                        FonteImpressao = New Font("Arial", TamanhoFonte, System.Drawing.FontStyle.Regular)
                        FonteImpressaoLinha = New Font("Arial", TamanhoFonte)
                    ElseIf tipopalavra = "DadosdoCliente:" Then
                        TipoImpressao = "DadosdoCliente:"
                        TamanhoFonte = TamanhoCabecalho_ - 1
                        FonteImpressao = New Font("Arial", TamanhoFonte, System.Drawing.FontStyle.Regular)
                        FonteImpressaoLinha = New Font("Arial", TamanhoFonte)
                    End If

                    ' The tributos marker line itself is not drawn.
                    If tipopalavra = "tributos:" Then 'Ocultar tributos
                    Else

                        If TipoImpressao = "logo" Then
                        ElseIf TipoImpressao = "cabecalho:" Then
                            ImprimirCabecalhoLinha(e, strTexto)

                        ElseIf TipoImpressao = "DadosdoCliente:" Then
                            ' The client marker is drawn as "CLIENTE:" instead of its own text.
                            If tipopalavra = "DadosdoCliente:" Then
                                ImprimirDadosCliente(e, "CLIENTE:")
                            Else
                                ImprimirDadosCliente(e, strTexto)
                            End If
                        ElseIf TipoImpressao = "produtos:" Then
                            ' The products marker is uppercased so that ImprimirProdutosLinha
                            ' recognizes it as its title line.
                            If tipopalavra = "produtos:" Then
                                strTexto = strTexto.ToUpper
                            End If
                            ImprimirProdutosLinha(e, strTexto)

                        ElseIf TipoImpressao = "valorestotais:" Then
                            If tipopalavra = "valorestotais:" Then
                                strTexto = strTexto.ToUpper
                            End If
                            ImprimirValoresTotais(e, strTexto)
                        ElseIf TipoImpressao = "pagamentos:" Then
                        ElseIf TipoImpressao = "tributos:" Then
                        ElseIf TipoImpressao = "chaveacesso:" Then
                        ElseIf TipoImpressao = "rodapé:" Then
                            ' Imprime o comando de corte

                            If contador = 0 Then
                                ' Verifica se está solicitando o Corte de Linha

                                If ComandoCorte_ = "s" Then
                                    Dim LinhaDeCorte = "  "
                                    e.Graphics.DrawString(LinhaDeCorte, FonteRodape, Brushes.Black, 5, Linha_, New System.Drawing.StringFormat)
                                    ' Define o nova Linha 
                                    Linha_ += FonteRodape.Height

                                End If

                            End If
                            ' Counts the footer lines. It decides whether blank rows are added
                            ' before the first footer line and after the text when ComandoCorte_
                            ' is "s".
                            contador = contador + 1


                            ImprimirRodapeLinha(e, strTexto)

                        Else
                        End If

                    End If
                Catch ex As Exception
                End Try

            Next

            ' The barcode value is rebuilt from the current code and total exactly as in
            ' TesteImpressao. It is drawn into picCodBar with the Zen.Barcode factory and copied
            ' onto the page at a fixed position.
            Try
                Dim Resultado As String
                Dim s As String
                Dim codigo As String
                Dim VALOR_TOTAL As String


                Dim CodeBar As String
                s = "2"

                codigo = QuantidadeCodigoProduto(txtCodigo.Text)
                VALOR_TOTAL = QuantidadeValorProduto(txtValorTotal.Text)
                Dim MD = 0


                CodeBar = s & codigo & VALOR_TOTAL
                Dim strCodigoBarra As String = CodeBar

                Dim Largura As Integer = 20
                Dim Altura As Integer = 100
                Try
                    ' The setting is assigned just before the comparisons, so the
                    ' Code128WithChecksum branch is the one that runs.
                    My.Settings.ControleEntregaCodigoBarras = "Code128WithChecksum"
                    If My.Settings.ControleEntregaCodigoBarras = "Code11WithChecksum" Then
                        picCodBar.Image = Zen.Barcode.BarcodeDrawFactory.Code11WithChecksum.Draw(strCodigoBarra, Largura, Altura)
                    ElseIf My.Settings.ControleEntregaCodigoBarras = "Code128WithChecksum" Then
                        picCodBar.Image = Zen.Barcode.BarcodeDrawFactory.Code128WithChecksum.Draw(strCodigoBarra, Largura, Altura)
                    ElseIf My.Settings.ControleEntregaCodigoBarras = "Code25InterleavedWithChecksum" Then
                        picCodBar.Image = Zen.Barcode.BarcodeDrawFactory.Code25InterleavedWithChecksum.Draw(strCodigoBarra, Largura, Altura)
                        'Code 39
                    ElseIf My.Settings.ControleEntregaCodigoBarras = "Code39WithChecksum" Then
                        picCodBar.Image = Zen.Barcode.BarcodeDrawFactory.Code39WithoutChecksum.Draw(strCodigoBarra, Largura, Altura)
                        'Code 93
                    ElseIf My.Settings.ControleEntregaCodigoBarras = "Code93WithChecksum" Then
                        picCodBar.Image = Zen.Barcode.BarcodeDrawFactory.Code93WithChecksum.Draw(strCodigoBarra, Largura, Altura)
                        'Code Ean13
                    ElseIf My.Settings.ControleEntregaCodigoBarras = "CodeEan13WithChecksum" Then
                        picCodBar.Image = Zen.Barcode.BarcodeDrawFactory.CodeEan13WithChecksum.Draw(strCodigoBarra, Largura, Altura)
                        'Code pdf417
                    ElseIf My.Settings.ControleEntregaCodigoBarras = "CodePdf417" Then
                        picCodBar.Image = Zen.Barcode.BarcodeDrawFactory.CodePdf417.Draw(strCodigoBarra, Largura, Altura)
                        'Code Qr
                    ElseIf My.Settings.ControleEntregaCodigoBarras = "CodeQr" Then
                        picCodBar.Image = Zen.Barcode.BarcodeDrawFactory.CodeQr.Draw(strCodigoBarra, Largura, Altura)
                    End If


                    ' The barcode is placed at x = right margin − 140 and y = 230, independent of
                    ' Linha_. It is drawn at eleven twelfths of picCodBar's width and twice its
                    ' height, so a 120 × 50 box gives a 110 × 100 image.
                    Dim ax As Single = e.MarginBounds.Right
                    Dim ay As Integer = 230
                    Dim altura1 = 80
                    Dim divisorWidth As Double = 12
                    Dim divisorHeight As Double = 2
                    Dim x As Double = ax - (altura1 + 60)
                    Dim y As Double = ay
                    Dim destRect As New Rectangle(x, y, CInt((picCodBar.Width) - (picCodBar.Width / divisorWidth)), CInt((picCodBar.Height) * divisorHeight))
                    e.Graphics.DrawImage(picCodBar.Image, destRect)

                Catch ex As Exception
                End Try

                Resultado = "- "
                ' Draws "- " in FonteRodape at the fixed height 300.
                e.Graphics.DrawString(Resultado, FonteRodape, Brushes.Black, 5, 300, New StringFormat)
            Catch ex As Exception
            End Try


            ' Imprime o comando de corte
            If contador > 0 Then
                ' Verifica se está solicitando o Corte de Linha

                If ComandoCorte_ = "s" Then
                    Dim LinhaDeCorte = "  "
                    e.Graphics.DrawString(LinhaDeCorte, FonteRodape, Brushes.Black, 5, Linha_, New System.Drawing.StringFormat)
                    ' Define o nova Linha 
                    Linha_ += FonteRodape.Height
                    e.Graphics.DrawString(LinhaDeCorte, FonteRodape, Brushes.Black, 5, Linha_, New System.Drawing.StringFormat)
                    Linha_ += FonteRodape.Height


                End If

            End If

            ' The page is always the last; the tall paper set by the callers holds the whole
            ' ticket.
            e.HasMorePages = False ' Imprime somente uma página

        Catch ex As Exception
            MsgBox("Erro ao Imprimir: " & ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Saves the ticket as a PDF by printing to the Windows "Microsoft Print to PDF" printer with
    ''' PrintToFile on. The layout fields are set here without the width reduction, so Bobina and
    ''' LarguraPapel_ keep their values from the last preview or print. Finally turns PrintToFile
    ''' off so later prints go to the device.
    ''' </summary>
    Private Sub btnPDFTeste_Click(sender As Object, e As EventArgs) Handles btnPDFTeste.Click

        Try
            svfd1.Title = "Salvar Arquivo PDF"
            svfd1.Filter = "Pdf File|*.pdf"

            ' Inserir filtro de tipo de arquivo à ser salvo.

            svfd1.FilterIndex = 0


            ' Colons from the time are removed because Windows does not allow them in file names.
            Dim sNomeArquivo As String = "Teste Impressao Produto " & Now.ToString("yyyy-MM-dd HH:mm:ss")

            ' Definir o nome padrão do arquivo que será salvo.
            svfd1.FileName = sNomeArquivo.Replace(":", "")

            svfd1.DefaultExt = ".pdf"

            svfd1.InitialDirectory = "Documentos"

            svfd1.RestoreDirectory = True

            Dim DialogoSalvar As Windows.Forms.DialogResult = svfd1.ShowDialog()

            If DialogoSalvar = Windows.Forms.DialogResult.OK Then
                Dim NomeArquivoSaver As String = svfd1.FileName

                'Salvar o Arquivo do Relatório.

                TesteImpressao()
                'Obtem os parâmetros de configuração do relatório
                PrimeiraColuna_ = txtPrimeiraColuna.Text
                TamanhoCabecalho_ = txtTamanhoCabecalho.Text
                LarguraImpressao_ = txtLarguraImpressao.Text
                QuantidadeColuna_ = txtQuantidadeColuna.Text
                'Conecta a caixa de diálogo com o documento
                PrintDialog1.Document = PrintDocument1

                TamanhoFonte = TamanhoCabecalho_
                FonteImpressao = New Font("Arial", TamanhoFonte, System.Drawing.FontStyle.Bold)
                TipoImpressao = "cabecalho:"
                _texto = Texto_Impressao

                Dim pd As New PrintDocument
                Dim Controlador2 As PrintController

                Controlador2 = New StandardPrintController

                ' StandardPrintController again prints without the progress dialog, and
                ' PrintFileName is where the PDF is written.
                PrintDocument1.PrintController = Controlador2
                PrintDocument1.PrinterSettings.PrintToFile = True
                PrintDocument1.PrinterSettings.PrinterName = "Microsoft Print to PDF"
                PrintDocument1.PrinterSettings.PrintFileName = NomeArquivoSaver
                PrintDocument1.Print()

            Else
            End If
        Catch ex As Exception
        Finally
            PrintDocument1.PrinterSettings.PrintToFile = False
        End Try

    End Sub

    Private Sub txtTamanhoCabecalho_TextChanged(sender As Object, e As EventArgs) Handles txtTamanhoCabecalho.TextChanged

    End Sub

    Private Sub txtPrimeiraColuna_TextChanged(sender As Object, e As EventArgs) Handles txtPrimeiraColuna.TextChanged

    End Sub

    ''' <summary>
    ''' Only digits, backspace, enter and space get through SoNumeros. The caret is kept at the end
    ''' so that PesoPadrao's right-to-left entry works.
    ''' </summary>
    Private Sub txtPesoDireto_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPesoDireto.KeyPress
        Try
            Me.txtPesoDireto.SelectionStart = Me.txtPesoDireto.Text.Length

            Dim letra As Short = Asc(e.KeyChar)
            letra = SoNumeros(letra)
            If letra = 0 Then e.Handled = True
            Dim tamanho As Integer
            tamanho = txtPesoDireto.TextLength
            If tamanho = 4 Then
                txtPesoDireto.SelectionStart = 5
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Returns the key code for digits, backspace (8), enter (13) and space (32), and 0 for
    ''' anything else; callers cancel the keystroke on 0. Commas and periods are rejected because
    ''' the formatting routines insert them.
    ''' </summary>
    Public Function SoNumeros(ByVal Keyascii As Short) As Short
        If InStr("1234567890", Chr(Keyascii)) = 0 Then
            SoNumeros = 0
        Else
            SoNumeros = Keyascii
        End If
        Select Case Keyascii
            Case 8 'BackSpace
                SoNumeros = Keyascii
            Case 13 'Enter
                SoNumeros = Keyascii
            Case 32 'Espaço
                SoNumeros = Keyascii
        End Select
    End Function


    ''' <summary>
    ''' Treats the digits as thousandths. Separators are removed, the string is padded to at least
    ''' four digits, one leading zero is dropped when it is longer, and the number is divided by
    ''' 1000 and shown with three decimals. Example: typing 1 after "0,350" gives "03501", then
    ''' "3501", then 3,501; empty text gives 0,000.
    ''' </summary>
    Public Shared Sub PesoPadrao(ByRef txt As TextBox)
        Dim valor As String = String.Empty
        Dim valor2 As Double = 0
        Try
            valor = txt.Text.Replace(",", "").Replace(".", "")
            If valor.Equals("") Then valor = ""

            valor = valor.PadLeft(4, "0")

            If valor.Length > 4 And valor.Substring(0, 1) = "0" Then
                valor = valor.Substring(1, valor.Length - 1)
            End If


            valor2 = Convert.ToDouble(valor) / 1000


            txt.Text = valor2.ToString("0.000")
            txt.SelectionStart = txt.Text.Length

        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Also raised on a worker thread. BeginInvoke posts the zero to the UI without waiting, while
    ''' PesoInformado is set directly.
    ''' </summary>
    Private Sub serialPort1_ErrorReceived(sender As Object, e As System.IO.Ports.SerialErrorReceivedEventArgs) Handles serialPort1.ErrorReceived
        Try
            Me.BeginInvoke(New MethodInvoker(Sub() txtPesoDireto.Text = "0,000"))
            PesoInformado = "0,000"
        Catch
        End Try
    End Sub

    Private Sub serialPort1_Disposed(sender As Object, e As EventArgs) Handles serialPort1.Disposed
        Try
        Catch

        End Try
    End Sub

    Private Sub serialPort1_PinChanged(sender As Object, e As System.IO.Ports.SerialPinChangedEventArgs) Handles serialPort1.PinChanged
        Try
        Catch

        End Try
    End Sub

    ''' <summary>
    ''' Writes six lines in a fixed order, replacing any earlier file.
    ''' CarregarConfiguracao reads them by position, not by label, so both lists must
    ''' keep the same order.
    ''' </summary>
    Private Sub btnSalvar_Click(sender As Object, e As EventArgs) Handles btnSalvar.Click
        Try
            Dim ValorManual As String = ""
            If CheckBoxManualmente.Checked Then
                ValorManual = "s"
            Else
                ValorManual = "n"
            End If
            ' Saving also updates the remembered port, so that atualizaListaCOMs restores it.
            PortaComSelecionada = comboBox1.Text

            Dim nomeDoAplicativo As String
            nomeDoAplicativo = Application.StartupPath

            Dim CriarArquivo As New IO.StreamWriter(nomeDoAplicativo & "\Configuracao.txt")

            CriarArquivo.WriteLine("Codigo: " & txtCodigo.Text)
            CriarArquivo.WriteLine("Nome: " & txtNomeProduto.Text)
            CriarArquivo.WriteLine("Valor: " & txtValorKg.Text)
            CriarArquivo.WriteLine("Impressora: " & impressoraComboBox.Text)
            CriarArquivo.WriteLine("PortaCom: " & comboBox1.Text)
            CriarArquivo.WriteLine("Manualmente: " & ValorManual)
            CriarArquivo.Close()
            MsgBox("Salvo com sucesso!")

        Catch ex As Exception
            MsgBox("Erro ao Salvar: " & ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Restores the fields saved by btnSalvar_Click, matching lines by position; Replace removes
    ''' the label wherever it appears in a line. Returns True when at least one line was read, and
    ''' False when the file is missing or empty.
    ''' </summary>
    Public Function CarregarConfiguracao()
        Dim LinhaLida As String
        Dim ContadorLinhas As Integer = 0
        Dim pasta As String = ""
        Dim nb As String = ""
        Dim nomeDoAplicativo As String = Application.StartupPath
        If File.Exists(nomeDoAplicativo & "\Configuracao.txt") Then
            Dim streamReader As StreamReader = New StreamReader(nomeDoAplicativo & "\Configuracao.txt")
            LinhaLida = streamReader.ReadLine

            Dim Contador As Integer = 0
            ' VB treats an empty string as equal to vbNullString, so a blank line ends reading
            ' just as the end of the file does.
            While Not LinhaLida = vbNullString
                Contador = Contador + 1
                Dim Configuracao As String = ""
                If LinhaLida = "" Then
                Else
                    Configuracao = LinhaLida
                End If
                If Contador = 1 Then
                    txtCodigo.Text = Configuracao.Replace("Codigo: ", "")
                End If
                If Contador = 2 Then
                    txtNomeProduto.Text = Configuracao.Replace("Nome: ", "")
                End If
                If Contador = 3 Then
                    txtValorKg.Text = Configuracao.Replace("Valor: ", "")
                End If
                If Contador = 4 Then
                    impressoraComboBox.Text = Configuracao.Replace("Impressora: ", "")
                End If
                If Contador = 5 Then
                    comboBox1.Text = Configuracao.Replace("PortaCom: ", "")
                    ' The port is also remembered, so that the list rebuild in atualizaListaCOMs
                    ' selects it.
                    PortaComSelecionada = Configuracao.Replace("PortaCom: ", "")
                End If
                If Contador = 6 Then
                    Dim ValorManual As String = Configuracao.Replace("Manualmente: ", "")
                    ' Any value other than "s" turns manual mode off.
                    If ValorManual = "s" Then
                        CheckBoxManualmente.Checked = True
                    Else
                        CheckBoxManualmente.Checked = False
                    End If
                End If
                LinhaLida = streamReader.ReadLine()
            End While
            streamReader.Close()
            If Contador > 0 Then
                Return True
            End If
        End If

        Return False

    End Function

    ''' <summary>
    ''' Reformats the price per kilo through Moeda. That re-raises this handler, and the nested pass
    ''' yields the same text.
    ''' </summary>
    Private Sub txtValorKg_TextChanged(sender As Object, e As EventArgs) Handles txtValorKg.TextChanged
        Try
            Moeda(txtValorKg)
            txtValorKg.SelectionStart = txtValorKg.Text.Length
        Catch

        End Try
    End Sub

    ''' <summary>
    ''' Treats the digits as cents. Separators are removed, the string is padded to at least three
    ''' digits, and one leading zero is dropped when it is longer. The number is divided by 100 and
    ''' formatted with "N", which adds the current culture's group and decimal separators. Example:
    ''' typing 5 after "40,00" gives "40005", shown as 400,05; empty text gives 0,00.
    ''' </summary>
    Public Shared Sub Moeda(ByRef txt As TextBox)
        Dim valor As String = String.Empty
        Dim valor2 As Double = 0
        Try
            valor = txt.Text.Replace(",", "").Replace(".", "")
            If valor.Equals("") Then valor = ""

            valor = valor.PadLeft(3, "0")

            If valor.Length > 3 And valor.Substring(0, 1) = "0" Then
                valor = valor.Substring(1, valor.Length - 1)
            End If


            valor2 = Convert.ToDouble(valor) / 100

            txt.Text = String.Format("{0:N}", valor2)

            txt.SelectionStart = txt.Text.Length
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Uses the same key filter as the weight box; at four characters the caret is pushed past the
    ''' end.
    ''' </summary>
    Private Sub txtValorKg_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtValorKg.KeyPress
        Dim letra As Short
        Try
            letra = Asc(e.KeyChar)
            letra = SoNumeros(letra)
            If letra = 0 Then e.Handled = True
            Dim tamanho As Integer
            tamanho = txtValorKg.TextLength
            If tamanho = 4 Then
                txtValorKg.SelectionStart = sender.TextLength + 1
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Keeps the total in the same money format as the price; SomarProduto's assignment is handled
    ''' here.
    ''' </summary>
    Private Sub txtValorTotal_TextChanged(sender As Object, e As EventArgs) Handles txtValorTotal.TextChanged
        Try
            Moeda(txtValorTotal)
        Catch

        End Try
    End Sub
    ''' <summary>
    ''' AllowedCharacters is empty, so IndexOf returns −1 for every key and each keystroke is
    ''' cancelled; the total changes only when code sets it.
    ''' </summary>
    Private Sub txtValorTotal_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtValorTotal.KeyPress
        Dim letra As Short
        Try
            letra = Asc(e.KeyChar)
            letra = SoNumeros(letra)
            If letra = 0 Then e.Handled = True
            Dim tamanho As Integer
            tamanho = txtValorTotal.TextLength
            If tamanho = 4 Then
                txtValorTotal.SelectionStart = sender.TextLength + 1
            End If
            Dim AllowedCharacters As String = ""
            If AllowedCharacters.IndexOf(e.KeyChar) = -1 Then
                ' cancel keystroke
                e.Handled = True
            End If
        Catch
        End Try
    End Sub

    Private Sub textBoxReceber_TextChanged(sender As Object, e As EventArgs) Handles textBoxReceber.TextChanged

    End Sub

    ''' <summary>
    ''' Gives column 1 of TableLayoutPanel6 the whole width and hides column 2.
    ''' </summary>
    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        Try
            Dim Colunas As System.Windows.Forms.ColumnStyle = TableLayoutPanel6.ColumnStyles.Item(1)
            Colunas.SizeType = SizeType.Percent
            Colunas.Width = 100
            Colunas = Nothing

            Colunas = TableLayoutPanel6.ColumnStyles.Item(2)
            Colunas.SizeType = SizeType.Percent
            Colunas.Width = 0
            Colunas = Nothing
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' The reverse: column 2 takes the whole width and column 1 is hidden.
    ''' </summary>
    Private Sub PictureBox2_Click(sender As Object, e As EventArgs) Handles PictureBox2.Click
        Try
            Dim Colunas As System.Windows.Forms.ColumnStyle = TableLayoutPanel6.ColumnStyles.Item(1)
            Colunas.SizeType = SizeType.Percent
            Colunas.Width = 0
            Colunas = Nothing

            Colunas = TableLayoutPanel6.ColumnStyles.Item(2)
            Colunas.SizeType = SizeType.Percent
            Colunas.Width = 100
            Colunas = Nothing

        Catch ex As Exception

        End Try

    End Sub

    Private Sub lblMensagem_Click(sender As Object, e As EventArgs) Handles lblMensagem.Click

    End Sub


End Class
