''' <summary>
''' Opens Form1 as the program does and reaches what it keeps private. Each test starts and ends
''' with no Configuracao.txt beside the runner and no Form1 open.
''' </summary>
Public MustInherit Class Ajuda
    Implements IDisposable

    Protected Shared ReadOnly Arquivo As String = Path.Combine(Application.StartupPath, "Configuracao.txt")
    Protected Shared ReadOnly PastaPdf As String = Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF")
    Const Privado = BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.Static

    Sub New()
        File.Delete(Arquivo)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each janela As Form In Application.OpenForms.Cast(Of Form).ToList()
            janela.Close()
        Next
        File.Delete(Arquivo)
    End Sub

    ''' <summary>
    ''' Shows a new Form1, which runs Form1_Load. Its timers are stopped unless a test needs them
    ''' ticking, so a message loop inside a test does not poll or print.
    ''' </summary>
    Protected Shared Function Abrir(Optional comTimers As Boolean = False) As Form1
        Dim f As New Form1()
        f.Show()
        If Not comTimers Then
            Pegar(Of Timer)(f, "timerCOM").Stop()
            Pegar(Of Timer)(f, "Timer1").Stop()
        End If
        Return f
    End Function

    Private Shared Function Campo(nome As String) As FieldInfo
        Return If(GetType(Form1).GetField("_" & nome, Privado), GetType(Form1).GetField(nome, Privado))
    End Function

    Protected Shared Function Pegar(Of T)(f As Form1, nome As String) As T
        Return CType(Campo(nome).GetValue(f), T)
    End Function

    Protected Shared Sub Por(f As Form1, nome As String, valor As Object)
        Campo(nome).SetValue(f, valor)
    End Sub

    Protected Shared Function Chamar(f As Form1, nome As String, ParamArray args() As Object) As Object
        Return GetType(Form1).GetMethod(nome, Privado).Invoke(f, args)
    End Function

    Protected Shared Function Texto(f As Form1, nome As String) As String
        Return Pegar(Of Control)(f, nome).Text
    End Function

    ''' <summary>
    ''' The scale's reply as DataReceived hands it on, then one Timer1 tick that parses it.
    ''' </summary>
    Protected Shared Sub Receber(f As Form1, resposta As String)
        Por(f, "RxString", resposta)
        Chamar(f, "trataDadoRecebido", f, EventArgs.Empty)
        Chamar(f, "Timer1_Tick", Nothing, EventArgs.Empty)
    End Sub

    Protected Shared Sub TickCOM(f As Form1)
        Chamar(f, "timerCOM_Tick", Nothing, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Answers the next message box with OK from a timer started before the click, and gives its
    ''' text.
    ''' </summary>
    Protected Shared Function Responder() As List(Of String)
        Dim textos As New List(Of String)
        Dim relogio As New Timer With {.Interval = 200}
        AddHandler relogio.Tick,
            Sub()
                For Each janela As Form In Application.OpenForms.Cast(Of Form).ToList()
                    If janela.GetType().Name = "MessageBoxForm" Then
                        textos.Add(CStr(janela.GetType().GetField("msgbox_text", Privado).GetValue(janela)))
                        relogio.Stop()
                        janela.Close()
                    End If
                Next
            End Sub
        relogio.Start()
        Return textos
    End Function

    ''' <summary>
    ''' Counts the pages that PrintDocument1 renders, preview or print.
    ''' </summary>
    Protected Shared Function ContarPaginas(f As Form1) As List(Of Integer)
        Dim paginas As New List(Of Integer)
        AddHandler Pegar(Of Printing.PrintDocument)(f, "PrintDocument1").PrintPage, Sub() paginas.Add(1)
        Return paginas
    End Function

    ''' <summary>
    ''' Waits for the PDF that the CUPS "PDF" queue writes for a ticket printed since desde, gives
    ''' its text and removes the file. Nothing, when none lands within twenty seconds.
    ''' </summary>
    Protected Shared Function EsperarTicket(desde As Date) As String
        Dim limite = Now.AddSeconds(20)
        Directory.CreateDirectory(PastaPdf)
        Do While Now < limite
            Dim novos = Directory.GetFiles(PastaPdf, "*.pdf").Where(Function(pdf) File.GetLastWriteTime(pdf) >= desde.AddSeconds(-1)).ToArray()
            If novos.Length > 0 Then
                Threading.Thread.Sleep(1000)
                Dim leitor = Process.Start(New ProcessStartInfo("pdftotext", "-enc UTF-8 -raw """ & novos(0) & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True, .StandardOutputEncoding = Text.Encoding.UTF8})
                Dim conteudo = leitor.StandardOutput.ReadToEnd()
                leitor.WaitForExit()
                File.Delete(novos(0))
                Return conteudo
            End If
            Threading.Thread.Sleep(200)
        Loop
        Return Nothing
    End Function
End Class
