Imports System.IO

Public Class Form4
    Dim pastaGTA As String = "" ' Variável para armazenar o caminho da pasta do GTA
    Dim DiretorioOculto As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "TelnoRel") ' Diretório oculto contendo os arquivos
    Dim opcoesENB As List(Of String) = New List(Of String) From {"ENB - PC FORTE", "ENB - PC MÉDIO", "ENB - PC FRACO", "ENB - PC SUPER FRACO"}
    Dim opcoesDesempenho As List(Of String) = New List(Of String) From {"Reduzir consumo de memória", "Melhorar desempenho", "Desempenho equilibrado", "Desempenho máximo"}
    Dim opcoesGraficos As List(Of String) = New List(Of String) From {"Melhorar Gráficos da ENB", "Reduzir Gráficos da ENB"}
    Dim opcoesDesempenhoMTA As List(Of String) = New List(Of String) From {"Otimizar MTA", "Aumentar FPS", "Melhorar latência"}

    Dim timer As Timer ' Temporizador da animação de progresso
    Dim progressoPanel1 As Integer = 0
    Dim progressoPanel2 As Integer = 0
    Dim carregandoPanel2 As Boolean = False ' Controla o estado de carregamento do Panel2
    Dim copiadoComSucesso As Boolean = False ' Variável de controle para evitar mensagens duplicadas

    Private Sub Form4_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Verifica se a pasta TelnoRel já existe antes de criar uma nova
        If Not Directory.Exists(DiretorioOculto) Then
            ' Creating the folder on load means it exists, but it may hold none of the four files
            ' CopiarArquivos expects, and each would then be reported as missing.
            Directory.CreateDirectory(DiretorioOculto)
        End If

        ComboBoxENB.Items.Clear()
        For Each opcao As String In opcoesENB
            ComboBoxENB.Items.Add(opcao)
        Next

        ComboBoxDesempenho.Items.Clear()
        For Each opcao As String In opcoesDesempenho
            ComboBoxDesempenho.Items.Add(opcao)
        Next

        ComboBoxGraficos.Items.Clear()
        For Each opcao As String In opcoesGraficos
            ComboBoxGraficos.Items.Add(opcao)
        Next

        ComboBoxDesempenhoMTA.Items.Clear()
        For Each opcao As String In opcoesDesempenhoMTA
            ComboBoxDesempenhoMTA.Items.Add(opcao)
        Next

        ' These guards keep SelectedIndex 0 from throwing if an option list is empty.
        If ComboBoxENB.Items.Count > 0 Then
            ComboBoxENB.SelectedIndex = 0
        End If
        If ComboBoxDesempenho.Items.Count > 0 Then
            ComboBoxDesempenho.SelectedIndex = 0
        End If
        If ComboBoxGraficos.Items.Count > 0 Then
            ComboBoxGraficos.SelectedIndex = 0
        End If
        If ComboBoxDesempenhoMTA.Items.Count > 0 Then
            ComboBoxDesempenhoMTA.SelectedIndex = 0
        End If
    End Sub

    Private Sub ButtonSelecionarPastaGTA_Click(sender As Object, e As EventArgs) Handles ButtonSelecionarPastaGTA.Click
        Using folderBrowserDialog As New FolderBrowserDialog()
            If folderBrowserDialog.ShowDialog() = DialogResult.OK Then
                ' Cancelling the dialog keeps the earlier path in pastaGTA.
                pastaGTA = folderBrowserDialog.SelectedPath
                TextBoxPastaGTA.Text = pastaGTA
            End If
        End Using
    End Sub

    Private Sub ButtonIniciar_Click(sender As Object, e As EventArgs) Handles ButtonIniciar.Click
        ' Verifica se o usuário já selecionou a pasta do GTA
        If pastaGTA = "" Then
            MessageBox.Show("Selecione o local do GTA primeiro.")
            Exit Sub
        End If

        ' Exibe a mensagem de confirmação antes de iniciar a cópia dos arquivos
        Dim resultado As DialogResult = MessageBox.Show("Você deseja realmente copiar os arquivos da ENB para a pasta do GTA?", "Confirmação de Cópia", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        If resultado = DialogResult.Yes Then
            ' Se o usuário confirmar, prossegue com a cópia dos arquivos da ENB para a pasta do GTA
            ' A run still ticking stops here, so only one timer drives the bars.
            If timer IsNot Nothing Then timer.Dispose()
            timer = New Timer()
            timer.Interval = 50 ' Intervalo de atualização do temporizador (em milissegundos)
            AddHandler timer.Tick, AddressOf TimerTick
            ' Both bars and the success message start anew on each run.
            progressoPanel1 = 0
            progressoPanel2 = 0
            carregandoPanel2 = False
            copiadoComSucesso = False
            Panel1.Width = 0
            Panel1.Visible = True
            LabelPainel1.Text = "Preparando arquivos da ENB..."
            timer.Start()
        End If
    End Sub

    Private Sub TimerTick(sender As Object, e As EventArgs)
        ' Panel1 grows 5 px on each 50 ms tick until it reaches 500, so it fills in 100 ticks,
        ' about 5 seconds. The bars only mark time, and no file is touched until progressoPanel2
        ' reaches 620.
        If progressoPanel1 < 500 Then
            progressoPanel1 += 5
            Panel1.Width = progressoPanel1 ' Atualiza a largura do Panel1

            ' The labels change by width alone, so below 120 the text set in ButtonIniciar_Click
            ' stays. Since Panel1 stops at 500, the last band only covers 480 to 500.
            If progressoPanel1 >= 120 And progressoPanel1 < 240 Then
                LabelPainel1.Text = "Finalizando etapa 1..."
            ElseIf progressoPanel1 >= 240 And progressoPanel1 < 360 Then
                LabelPainel1.Text = "Finalizando etapa 2..."
            ElseIf progressoPanel1 >= 360 And progressoPanel1 < 480 Then
                LabelPainel1.Text = "Finalizando etapa 3..."
            ElseIf progressoPanel1 >= 480 And progressoPanel1 < 600 Then
                LabelPainel1.Text = "Finalizando etapa 4..."
            End If
        Else
            ' Verifica se já começou a carregar o Panel2
            If Not carregandoPanel2 Then
                ' Se não começou a carregar o Panel2, começa o carregamento
                carregandoPanel2 = True
                progressoPanel2 = 0
                Panel2.Width = 0
                Panel2.Visible = True
                LabelPainel2.Text = "Verificando arquivos..."
                ' Reinicia o temporizador
                timer.Start()
            End If
        End If

        ' Verifica se o progresso do Panel2 atingiu 100%
        If progressoPanel2 >= 620 Then
            ' Stopped first, so no tick comes while a message box below is open.
            timer.Stop()
            ' Copia os arquivos da pasta oculta para a pasta do GTA apenas uma vez
            Dim todosCopiados As Boolean = CopiarArquivos()
            ' Exibe mensagem de sucesso apenas uma vez
            If todosCopiados AndAlso Not copiadoComSucesso Then
                ' This is set before the message box; ButtonIniciar_Click resets it. The message
                ' shows only when CopiarArquivos copied every file.
                copiadoComSucesso = True
                ExibirMensagemSucesso()
            End If
        ElseIf carregandoPanel2 Then
            ' This first runs on the same tick that sets carregandoPanel2. It reaches 620 after
            ' 124 ticks, about 6.2 seconds, one pixel past the designer width of 619 for Panel2,
            ' and the copy runs on the tick after that.
            progressoPanel2 += 5 ' Ajusta a velocidade de preenchimento do Panel2
            Panel2.Width = progressoPanel2 ' Atualiza a largura do Panel2

            If progressoPanel2 >= 120 And progressoPanel2 < 240 Then
                LabelPainel2.Text = "Copiando arquivos - Etapa 1..."
            ElseIf progressoPanel2 >= 240 And progressoPanel2 < 360 Then
                LabelPainel2.Text = "Copiando arquivos - Etapa 2..."
            ElseIf progressoPanel2 >= 360 And progressoPanel2 < 480 Then
                LabelPainel2.Text = "Copiando arquivos - Etapa 3..."
            ElseIf progressoPanel2 >= 480 And progressoPanel2 < 600 Then
                LabelPainel2.Text = "Copiando arquivos - Etapa 4..."
            End If
        End If
    End Sub


    Private Function CopiarArquivos() As Boolean
        Try
            Dim arquivos() As String = {"d3d9.dll", "enbeffect.fx", "enblocal.ini", "enbseries.ini"}

            ' Verifica se o diretório oculto existe antes de copiar os arquivos
            If Directory.Exists(DiretorioOculto) Then
                Dim todosCopiados As Boolean = True
                For Each arquivo As String In arquivos
                    Dim caminhoOrigem As String = Path.Combine(DiretorioOculto, arquivo)
                    Dim caminhoDestino As String = Path.Combine(pastaGTA, arquivo)

                    ' Verifica se o arquivo de origem existe e, em seguida, copia o arquivo
                    If File.Exists(caminhoOrigem) Then
                        ' True overwrites any file of the same name already in the game folder.
                        File.Copy(caminhoOrigem, caminhoDestino, True)
                    Else
                        ' A missing file is reported on its own, and the loop goes on with the
                        ' rest.
                        MessageBox.Show("O arquivo " & arquivo & " não foi encontrado na pasta da ENB.")
                        todosCopiados = False
                    End If
                Next
                Return todosCopiados
            Else
                MessageBox.Show("A pasta TelnoRel não foi encontrada.")
            End If

        Catch ex As Exception
            ' Any exception ends the loop, so the files after the failing one are not copied.
            MessageBox.Show("Erro ao copiar arquivos: " & ex.Message)
        End Try
        Return False
    End Function

    Private Sub ExibirMensagemSucesso()
        MessageBox.Show("Arquivos da ENB copiados com sucesso para a pasta do GTA!")
    End Sub
End Class
