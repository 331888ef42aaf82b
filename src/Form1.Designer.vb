<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form substitui Dispose para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'NÃO o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.textBoxReceber = New System.Windows.Forms.TextBox()
        Me.btnLerPeso = New System.Windows.Forms.Button()
        Me.comboBox1 = New System.Windows.Forms.ComboBox()
        Me.btConectar = New System.Windows.Forms.Button()
        Me.timerCOM = New System.Windows.Forms.Timer(Me.components)
        Me.serialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.txtPesoDireto = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtSaltoCorte = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.cbxImpressoraGrupo = New System.Windows.Forms.ComboBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.btnPDFTeste = New System.Windows.Forms.Button()
        Me.btntesteImpressao = New System.Windows.Forms.Button()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.impressoraComboBox = New System.Windows.Forms.ComboBox()
        Me.cbxCorteAuxiliar = New System.Windows.Forms.CheckBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtLarguraImpressao = New System.Windows.Forms.TextBox()
        Me.txtQuantidadeColuna = New System.Windows.Forms.TextBox()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.svfd1 = New System.Windows.Forms.SaveFileDialog()
        Me.txtTamanhoCabecalho = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtPrimeiraColuna = New System.Windows.Forms.TextBox()
        Me.CheckBoxNegCabecalho = New System.Windows.Forms.CheckBox()
        Me.cbxVisualizar = New System.Windows.Forms.CheckBox()
        Me.txtCodigo = New System.Windows.Forms.TextBox()
        Me.txtNomeProduto = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtValorKg = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtValorTotal = New System.Windows.Forms.TextBox()
        Me.lbldata = New System.Windows.Forms.Label()
        Me.lblHoras = New System.Windows.Forms.Label()
        Me.btnSalvar = New System.Windows.Forms.Button()
        Me.CheckBoxManualmente = New System.Windows.Forms.CheckBox()
        Me.lblMensagem = New System.Windows.Forms.Label()
        Me.lblPeso = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.picCodBar = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.lblOrientacao = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        CType(Me.picCodBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'textBoxReceber
        '
        Me.textBoxReceber.Dock = System.Windows.Forms.DockStyle.Fill
        Me.textBoxReceber.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textBoxReceber.Location = New System.Drawing.Point(23, 414)
        Me.textBoxReceber.Multiline = True
        Me.textBoxReceber.Name = "textBoxReceber"
        Me.textBoxReceber.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.textBoxReceber.Size = New System.Drawing.Size(1372, 44)
        Me.textBoxReceber.TabIndex = 11
        Me.textBoxReceber.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnLerPeso
        '
        Me.btnLerPeso.Enabled = False
        Me.btnLerPeso.Location = New System.Drawing.Point(596, 3)
        Me.btnLerPeso.Name = "btnLerPeso"
        Me.btnLerPeso.Size = New System.Drawing.Size(120, 61)
        Me.btnLerPeso.TabIndex = 10
        Me.btnLerPeso.Text = "Ler Peso"
        Me.btnLerPeso.UseVisualStyleBackColor = True
        '
        'comboBox1
        '
        Me.comboBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboBox1.FormattingEnabled = True
        Me.comboBox1.Location = New System.Drawing.Point(114, 19)
        Me.comboBox1.Name = "comboBox1"
        Me.comboBox1.Size = New System.Drawing.Size(92, 28)
        Me.comboBox1.TabIndex = 9
        '
        'btConectar
        '
        Me.btConectar.Location = New System.Drawing.Point(3, 19)
        Me.btConectar.Name = "btConectar"
        Me.btConectar.Size = New System.Drawing.Size(102, 25)
        Me.btConectar.TabIndex = 8
        Me.btConectar.Text = "Conectar"
        Me.btConectar.UseVisualStyleBackColor = True
        '
        'timerCOM
        '
        Me.timerCOM.Enabled = True
        Me.timerCOM.Interval = 1000
        '
        'txtPesoDireto
        '
        Me.txtPesoDireto.Font = New System.Drawing.Font("Microsoft Sans Serif", 28.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPesoDireto.Location = New System.Drawing.Point(398, 3)
        Me.txtPesoDireto.Name = "txtPesoDireto"
        Me.txtPesoDireto.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtPesoDireto.Size = New System.Drawing.Size(188, 61)
        Me.txtPesoDireto.TabIndex = 13
        Me.txtPesoDireto.Text = "0,000"
        Me.txtPesoDireto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 28.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(284, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(108, 70)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "kg"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSaltoCorte
        '
        Me.txtSaltoCorte.Location = New System.Drawing.Point(14, 150)
        Me.txtSaltoCorte.Name = "txtSaltoCorte"
        Me.txtSaltoCorte.Size = New System.Drawing.Size(122, 22)
        Me.txtSaltoCorte.TabIndex = 1100
        Me.txtSaltoCorte.Text = "3"
        Me.txtSaltoCorte.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(11, 130)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(116, 17)
        Me.Label25.TabIndex = 1099
        Me.Label25.Text = "Saltos para corte"
        '
        'cbxImpressoraGrupo
        '
        Me.cbxImpressoraGrupo.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxImpressoraGrupo.FormattingEnabled = True
        Me.cbxImpressoraGrupo.Items.AddRange(New Object() {"Nenhum", "Padrão", "Perto", "Bematech MP-2500", "Bematech MP-4200", "Daruma DR700", "Epson T20", "Elgin"})
        Me.cbxImpressoraGrupo.Location = New System.Drawing.Point(152, 148)
        Me.cbxImpressoraGrupo.Margin = New System.Windows.Forms.Padding(4)
        Me.cbxImpressoraGrupo.Name = "cbxImpressoraGrupo"
        Me.cbxImpressoraGrupo.Size = New System.Drawing.Size(286, 24)
        Me.cbxImpressoraGrupo.TabIndex = 1098
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(171, 128)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(128, 17)
        Me.Label24.TabIndex = 1097
        Me.Label24.Text = "Modelo Impressora"
        '
        'btnPDFTeste
        '
        Me.btnPDFTeste.Location = New System.Drawing.Point(469, 83)
        Me.btnPDFTeste.Name = "btnPDFTeste"
        Me.btnPDFTeste.Size = New System.Drawing.Size(191, 53)
        Me.btnPDFTeste.TabIndex = 1094
        Me.btnPDFTeste.Text = "PDF"
        Me.btnPDFTeste.UseVisualStyleBackColor = True
        '
        'btntesteImpressao
        '
        Me.btntesteImpressao.Location = New System.Drawing.Point(469, 19)
        Me.btntesteImpressao.Name = "btntesteImpressao"
        Me.btntesteImpressao.Size = New System.Drawing.Size(192, 53)
        Me.btntesteImpressao.TabIndex = 1093
        Me.btntesteImpressao.Text = "Impressao"
        Me.btntesteImpressao.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(11, 23)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(98, 18)
        Me.Label19.TabIndex = 1092
        Me.Label19.Text = "Impressora:"
        '
        'impressoraComboBox
        '
        Me.impressoraComboBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.impressoraComboBox.FormattingEnabled = True
        Me.impressoraComboBox.Location = New System.Drawing.Point(125, 19)
        Me.impressoraComboBox.Name = "impressoraComboBox"
        Me.impressoraComboBox.Size = New System.Drawing.Size(313, 28)
        Me.impressoraComboBox.TabIndex = 1090
        '
        'cbxCorteAuxiliar
        '
        Me.cbxCorteAuxiliar.AutoSize = True
        Me.cbxCorteAuxiliar.Location = New System.Drawing.Point(445, 150)
        Me.cbxCorteAuxiliar.Name = "cbxCorteAuxiliar"
        Me.cbxCorteAuxiliar.Size = New System.Drawing.Size(113, 21)
        Me.cbxCorteAuxiliar.TabIndex = 1096
        Me.cbxCorteAuxiliar.Text = "Corte Auxiliar"
        Me.cbxCorteAuxiliar.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(247, 70)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(127, 17)
        Me.Label16.TabIndex = 1101
        Me.Label16.Text = "Largura Impressao"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(247, 95)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(137, 17)
        Me.Label17.TabIndex = 1102
        Me.Label17.Text = "Quantidade Colunas"
        '
        'txtLarguraImpressao
        '
        Me.txtLarguraImpressao.Location = New System.Drawing.Point(405, 67)
        Me.txtLarguraImpressao.Name = "txtLarguraImpressao"
        Me.txtLarguraImpressao.Size = New System.Drawing.Size(46, 22)
        Me.txtLarguraImpressao.TabIndex = 1103
        Me.txtLarguraImpressao.Text = "78"
        Me.txtLarguraImpressao.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtQuantidadeColuna
        '
        Me.txtQuantidadeColuna.Location = New System.Drawing.Point(405, 92)
        Me.txtQuantidadeColuna.Name = "txtQuantidadeColuna"
        Me.txtQuantidadeColuna.Size = New System.Drawing.Size(46, 22)
        Me.txtQuantidadeColuna.TabIndex = 1104
        Me.txtQuantidadeColuna.Text = "38"
        Me.txtQuantidadeColuna.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'PrintDocument1
        '
        '
        'txtTamanhoCabecalho
        '
        Me.txtTamanhoCabecalho.Location = New System.Drawing.Point(169, 93)
        Me.txtTamanhoCabecalho.Name = "txtTamanhoCabecalho"
        Me.txtTamanhoCabecalho.Size = New System.Drawing.Size(46, 22)
        Me.txtTamanhoCabecalho.TabIndex = 1108
        Me.txtTamanhoCabecalho.Text = "8"
        Me.txtTamanhoCabecalho.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(11, 70)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(108, 17)
        Me.Label8.TabIndex = 1105
        Me.Label8.Text = "Primeira Coluna"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(11, 93)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(139, 17)
        Me.Label9.TabIndex = 1106
        Me.Label9.Text = "Tamanho Cabeçalho"
        '
        'txtPrimeiraColuna
        '
        Me.txtPrimeiraColuna.Location = New System.Drawing.Point(169, 67)
        Me.txtPrimeiraColuna.Name = "txtPrimeiraColuna"
        Me.txtPrimeiraColuna.Size = New System.Drawing.Size(46, 22)
        Me.txtPrimeiraColuna.TabIndex = 1107
        Me.txtPrimeiraColuna.Text = "5"
        Me.txtPrimeiraColuna.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CheckBoxNegCabecalho
        '
        Me.CheckBoxNegCabecalho.AutoSize = True
        Me.CheckBoxNegCabecalho.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxNegCabecalho.Location = New System.Drawing.Point(14, 45)
        Me.CheckBoxNegCabecalho.Name = "CheckBoxNegCabecalho"
        Me.CheckBoxNegCabecalho.Size = New System.Drawing.Size(42, 22)
        Me.CheckBoxNegCabecalho.TabIndex = 1109
        Me.CheckBoxNegCabecalho.Text = "N"
        Me.CheckBoxNegCabecalho.UseVisualStyleBackColor = True
        '
        'cbxVisualizar
        '
        Me.cbxVisualizar.AutoSize = True
        Me.cbxVisualizar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxVisualizar.Location = New System.Drawing.Point(579, 148)
        Me.cbxVisualizar.Name = "cbxVisualizar"
        Me.cbxVisualizar.Size = New System.Drawing.Size(146, 22)
        Me.cbxVisualizar.TabIndex = 1110
        Me.cbxVisualizar.Text = "Vizualizar Arquivo"
        Me.cbxVisualizar.UseVisualStyleBackColor = True
        '
        'txtCodigo
        '
        Me.txtCodigo.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigo.Location = New System.Drawing.Point(213, 19)
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Size = New System.Drawing.Size(81, 28)
        Me.txtCodigo.TabIndex = 1111
        Me.txtCodigo.Text = "201"
        '
        'txtNomeProduto
        '
        Me.txtNomeProduto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtNomeProduto.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNomeProduto.Location = New System.Drawing.Point(309, 19)
        Me.txtNomeProduto.Name = "txtNomeProduto"
        Me.txtNomeProduto.Size = New System.Drawing.Size(1060, 28)
        Me.txtNomeProduto.TabIndex = 1112
        Me.txtNomeProduto.Text = "Por Kilo"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(213, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(37, 16)
        Me.Label2.TabIndex = 1113
        Me.Label2.Text = "Cod:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(309, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(102, 16)
        Me.Label3.TabIndex = 1114
        Me.Label3.Text = "Nome produto:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 19.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(3, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(122, 38)
        Me.Label4.TabIndex = 1116
        Me.Label4.Text = "Vlr Kg:"
        '
        'txtValorKg
        '
        Me.txtValorKg.Font = New System.Drawing.Font("Microsoft Sans Serif", 19.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValorKg.Location = New System.Drawing.Point(149, 3)
        Me.txtValorKg.Name = "txtValorKg"
        Me.txtValorKg.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtValorKg.Size = New System.Drawing.Size(147, 45)
        Me.txtValorKg.TabIndex = 1115
        Me.txtValorKg.Text = "49,99"
        Me.txtValorKg.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 19.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(725, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(160, 70)
        Me.Label5.TabIndex = 1118
        Me.Label5.Text = "Vlr Tot:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtValorTotal
        '
        Me.txtValorTotal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtValorTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 28.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValorTotal.Location = New System.Drawing.Point(891, 3)
        Me.txtValorTotal.Name = "txtValorTotal"
        Me.txtValorTotal.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtValorTotal.Size = New System.Drawing.Size(196, 61)
        Me.txtValorTotal.TabIndex = 1117
        Me.txtValorTotal.Text = "0,000"
        Me.txtValorTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbldata
        '
        Me.lbldata.AutoSize = True
        Me.lbldata.Location = New System.Drawing.Point(3, 0)
        Me.lbldata.Name = "lbldata"
        Me.lbldata.Size = New System.Drawing.Size(80, 16)
        Me.lbldata.TabIndex = 1120
        Me.lbldata.Text = "00/00/0000"
        '
        'lblHoras
        '
        Me.lblHoras.AutoSize = True
        Me.lblHoras.Location = New System.Drawing.Point(114, 0)
        Me.lblHoras.Name = "lblHoras"
        Me.lblHoras.Size = New System.Drawing.Size(64, 16)
        Me.lblHoras.TabIndex = 1121
        Me.lblHoras.Text = "00:00:00"
        '
        'btnSalvar
        '
        Me.btnSalvar.Location = New System.Drawing.Point(834, 3)
        Me.btnSalvar.Name = "btnSalvar"
        Me.btnSalvar.Size = New System.Drawing.Size(80, 40)
        Me.btnSalvar.TabIndex = 1123
        Me.btnSalvar.Text = "Salvar"
        Me.btnSalvar.UseVisualStyleBackColor = True
        '
        'CheckBoxManualmente
        '
        Me.CheckBoxManualmente.AutoSize = True
        Me.CheckBoxManualmente.Checked = True
        Me.CheckBoxManualmente.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxManualmente.Location = New System.Drawing.Point(302, 3)
        Me.CheckBoxManualmente.Name = "CheckBoxManualmente"
        Me.CheckBoxManualmente.Size = New System.Drawing.Size(115, 21)
        Me.CheckBoxManualmente.TabIndex = 1124
        Me.CheckBoxManualmente.Text = "Manualmente"
        Me.CheckBoxManualmente.UseVisualStyleBackColor = True
        '
        'lblMensagem
        '
        Me.lblMensagem.AutoSize = True
        Me.lblMensagem.Location = New System.Drawing.Point(3, 0)
        Me.lblMensagem.Name = "lblMensagem"
        Me.lblMensagem.Size = New System.Drawing.Size(77, 17)
        Me.lblMensagem.TabIndex = 1125
        Me.lblMensagem.Text = "mensagem"
        '
        'lblPeso
        '
        Me.lblPeso.AutoSize = True
        Me.lblPeso.Location = New System.Drawing.Point(402, 117)
        Me.lblPeso.Name = "lblPeso"
        Me.lblPeso.Size = New System.Drawing.Size(16, 17)
        Me.lblPeso.TabIndex = 1126
        Me.lblPeso.Text = "0"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel3, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.textBoxReceber, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel4, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel5, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox2, 1, 3)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 6
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 53.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 58.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 76.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1418, 511)
        Me.TableLayoutPanel1.TabIndex = 1127
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 4
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 111.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 99.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 96.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.btConectar, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lbldata, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblHoras, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.comboBox1, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.txtCodigo, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label2, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label3, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.txtNomeProduto, 3, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(23, 3)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 16.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(1372, 47)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 5
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 146.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 153.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 224.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 308.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.Label4, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.txtValorKg, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.btnSalvar, 4, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.CheckBoxManualmente, 2, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(23, 56)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(1372, 52)
        Me.TableLayoutPanel3.TabIndex = 1
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 7
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 114.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 198.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 129.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 166.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 202.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.Label1, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.txtPesoDireto, 2, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.btnLerPeso, 3, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.txtValorTotal, 5, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label5, 4, 0)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(23, 114)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 1
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(1372, 70)
        Me.TableLayoutPanel4.TabIndex = 1126
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 2
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 235.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.picCodBar, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.lblMensagem, 0, 0)
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(23, 464)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 1
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(614, 44)
        Me.TableLayoutPanel5.TabIndex = 1127
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.cbxCorteAuxiliar)
        Me.GroupBox1.Controls.Add(Me.lblPeso)
        Me.GroupBox1.Controls.Add(Me.impressoraComboBox)
        Me.GroupBox1.Controls.Add(Me.cbxVisualizar)
        Me.GroupBox1.Controls.Add(Me.btntesteImpressao)
        Me.GroupBox1.Controls.Add(Me.CheckBoxNegCabecalho)
        Me.GroupBox1.Controls.Add(Me.btnPDFTeste)
        Me.GroupBox1.Controls.Add(Me.txtTamanhoCabecalho)
        Me.GroupBox1.Controls.Add(Me.Label24)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.cbxImpressoraGrupo)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label25)
        Me.GroupBox1.Controls.Add(Me.txtPrimeiraColuna)
        Me.GroupBox1.Controls.Add(Me.txtSaltoCorte)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.txtQuantidadeColuna)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.txtLarguraImpressao)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(702, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(661, 191)
        Me.GroupBox1.TabIndex = 1128
        Me.GroupBox1.TabStop = False
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.ColumnCount = 3
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 47.35987!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 52.64013!))
        Me.TableLayoutPanel6.Controls.Add(Me.GroupBox1, 2, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.TableLayoutPanel7, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.lblOrientacao, 1, 0)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(3, 18)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 1
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(1366, 197)
        Me.TableLayoutPanel6.TabIndex = 1129
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.ColumnCount = 1
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.Controls.Add(Me.PictureBox1, 0, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.PictureBox2, 0, 1)
        Me.TableLayoutPanel7.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.RowCount = 3
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(94, 180)
        Me.TableLayoutPanel7.TabIndex = 1129
        '
        'picCodBar
        '
        Me.picCodBar.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.picCodBar.Location = New System.Drawing.Point(383, 4)
        Me.picCodBar.Margin = New System.Windows.Forms.Padding(4)
        Me.picCodBar.Name = "picCodBar"
        Me.picCodBar.Size = New System.Drawing.Size(227, 35)
        Me.picCodBar.TabIndex = 1119
        Me.picCodBar.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox1.Image = My.Resources.Resources.Tela_Kg
        Me.PictureBox1.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(88, 54)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox2.Image = My.Resources.Resources.Impressora
        Me.PictureBox2.Location = New System.Drawing.Point(3, 63)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(88, 54)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 1
        Me.PictureBox2.TabStop = False
        '
        'lblOrientacao
        '
        Me.lblOrientacao.AutoSize = True
        Me.lblOrientacao.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblOrientacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 28.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOrientacao.Location = New System.Drawing.Point(103, 0)
        Me.lblOrientacao.Name = "lblOrientacao"
        Me.lblOrientacao.Size = New System.Drawing.Size(593, 197)
        Me.lblOrientacao.TabIndex = 1130
        Me.lblOrientacao.Text = "Orientação:"
        Me.lblOrientacao.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TableLayoutPanel6)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.Location = New System.Drawing.Point(23, 190)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1372, 218)
        Me.GroupBox2.TabIndex = 1128
        Me.GroupBox2.TabStop = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1418, 511)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Form1"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        Me.TableLayoutPanel7.ResumeLayout(False)
        CType(Me.picCodBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents textBoxReceber As System.Windows.Forms.TextBox
    Private WithEvents btnLerPeso As System.Windows.Forms.Button
    Private WithEvents comboBox1 As System.Windows.Forms.ComboBox
    Private WithEvents btConectar As System.Windows.Forms.Button
    Private WithEvents timerCOM As System.Windows.Forms.Timer
    Private WithEvents serialPort1 As System.IO.Ports.SerialPort
    Private WithEvents txtPesoDireto As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents txtSaltoCorte As TextBox
    Friend WithEvents Label25 As Label
    Friend WithEvents cbxImpressoraGrupo As ComboBox
    Friend WithEvents Label24 As Label
    Friend WithEvents btnPDFTeste As Button
    Friend WithEvents btntesteImpressao As Button
    Friend WithEvents Label19 As Label
    Friend WithEvents impressoraComboBox As ComboBox
    Friend WithEvents cbxCorteAuxiliar As CheckBox
    Friend WithEvents Label16 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents txtLarguraImpressao As TextBox
    Friend WithEvents txtQuantidadeColuna As TextBox
    Friend WithEvents PrintDialog1 As PrintDialog
    Friend WithEvents PrintDocument1 As Printing.PrintDocument
    Friend WithEvents svfd1 As SaveFileDialog
    Friend WithEvents txtTamanhoCabecalho As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents txtPrimeiraColuna As TextBox
    Friend WithEvents CheckBoxNegCabecalho As CheckBox
    Friend WithEvents cbxVisualizar As CheckBox
    Friend WithEvents txtCodigo As TextBox
    Friend WithEvents txtNomeProduto As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Private WithEvents txtValorKg As TextBox
    Friend WithEvents Label5 As Label
    Private WithEvents txtValorTotal As TextBox
    Friend WithEvents picCodBar As PictureBox
    Friend WithEvents lbldata As Label
    Friend WithEvents lblHoras As Label
    Friend WithEvents btnSalvar As Button
    Friend WithEvents CheckBoxManualmente As CheckBox
    Friend WithEvents lblMensagem As Label
    Friend WithEvents lblPeso As Label
    Friend WithEvents Timer1 As Timer
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel3 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel4 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel5 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel6 As TableLayoutPanel
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents TableLayoutPanel7 As TableLayoutPanel
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents lblOrientacao As Label
    Friend WithEvents GroupBox2 As GroupBox
End Class
