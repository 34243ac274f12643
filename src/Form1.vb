Imports System.IO
Imports System.Net

Public Class Form1
    Private AtualizacaoDisponivel As Boolean = False
    ''' <summary>
    ''' Read from the app config when the form is created; the base URL in ArquivosURL has each file
    ''' name appended directly, so it must end with its own separator.
    ''' </summary>
    Private AtualizacaoURL As String = ConfigurationManager.AppSettings("AtualizacaoURL")
    Private ArquivosURL As String = ConfigurationManager.AppSettings("ArquivosURL")
    Private DiretorioOculto As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "TelnoRel")
    Private CaminhoVersao As String = Path.Combine(DiretorioOculto, "versao.txt")
    Private CaminhoUltimaAtualizacao As String = Path.Combine(DiretorioOculto, "ultima_atualizacao.txt")
    Private CaminhoPrograma As String = Application.ExecutablePath
    ''' <summary>
    ''' This is where the download loop saves the "PrineLor.exe" entry, since the dictionary key is
    ''' used as the file name inside the hidden folder.
    ''' </summary>
    Private NovoCaminhoPrograma As String = Path.Combine(DiretorioOculto, "PrineLor.exe")
    Private PastaBackup As String = Path.Combine(DiretorioOculto, "Backup")

    ''' <summary>
    ''' Runs after the update has replaced the running executable, so the desktop copy carries the
    ''' new build.
    ''' </summary>
    Private Sub CriarCopiaNaAreaDeTrabalho()
        Try
            Dim caminhoAreaDeTrabalho As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Desktop), "PrineLor (Atualizado).exe")

            ' File.Copy without the overwrite flag throws when the target exists, hence the
            ' earlier delete.
            If File.Exists(caminhoAreaDeTrabalho) Then
                File.Delete(caminhoAreaDeTrabalho)
            End If

            File.Copy(CaminhoPrograma, caminhoAreaDeTrabalho)
        Catch ex As Exception
            MessageBox.Show("Erro ao criar cópia na área de trabalho: " & ex.Message)
        End Try
    End Sub

    Private Sub ReiniciarPrograma()
        Try
            ' Starts a fresh process from the same path before exiting; after an update that path
            ' already holds the downloaded executable.
            Process.Start(CaminhoPrograma)
            Application.Exit()
        Catch ex As Exception
            MessageBox.Show("Erro ao tentar reiniciar o programa: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Prepares the hidden working folder, seeds default version and date files on the first run,
    ''' shows them, then awaits the online check so the form stays responsive.
    ''' </summary>
    Private Async Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If Not Directory.Exists(DiretorioOculto) Then
            Directory.CreateDirectory(DiretorioOculto)
        End If

        Dim diretorioOcultoInfo As New DirectoryInfo(DiretorioOculto)
        ' Assigning Attributes replaces every existing attribute with just Hidden and Directory,
        ' and this runs on each load.
        diretorioOcultoInfo.Attributes = FileAttributes.Hidden Or FileAttributes.Directory

        If Not File.Exists(CaminhoVersao) Then
            File.WriteAllText(CaminhoVersao, "1.0.0")
        End If

        If Not File.Exists(CaminhoUltimaAtualizacao) Then
            File.WriteAllText(CaminhoUltimaAtualizacao, "Nunca atualizado")
        End If
        ' The trimmed text becomes the local version that the online value is compared against.
        Dim versaoAtual As String = File.ReadAllText(CaminhoVersao).Trim()
        Label1.Text = "Versão: " & versaoAtual
        Label2.Text = "Última atualização: " & File.ReadAllText(CaminhoUltimaAtualizacao).Trim()

        LabelStatus.Text = "Verificando atualizações..."

        ' Passa a versão atual para a função VerificarAtualizacoes
        Await VerificarAtualizacoes(versaoAtual)
    End Sub

    ' Compara a versão atual com a versão online
    Private Async Function VerificarAtualizacoes(versaoAtual As String) As Task
        Dim versaoOnline As String

        Try
            Using webClient As New WebClient()
                ' Baixar a versão online
                versaoOnline = Await webClient.DownloadStringTaskAsync(AtualizacaoURL)
                versaoOnline = versaoOnline.Trim() ' Remove espaços extras

                ' Both versions are shown on every check, whether or not they differ.
                MessageBox.Show("Versão Online: " & versaoOnline & vbCrLf & "Versão Atual: " & versaoAtual)

                ' Verificar se a versão online é diferente da versão atual
                If Not String.Equals(versaoOnline, versaoAtual, StringComparison.OrdinalIgnoreCase) Then
                    AtualizacaoDisponivel = True

                    ' Perguntar se deseja baixar a atualização
                    Dim resposta As DialogResult = MessageBox.Show("Nova atualização disponível! Deseja baixar?", "Atualização", MessageBoxButtons.YesNo)

                    If resposta = DialogResult.Yes Then
                        Await IniciarDownload(versaoOnline)
                    Else
                        LabelStatus.Text = "Nenhuma atualização será feita."
                    End If
                Else
                    LabelStatus.Text = "Você já está com a versão mais recente."
                End If
            End Using
        Catch ex As Exception
            LabelStatus.Text = "Erro ao verificar atualizações."
            MessageBox.Show("Erro: " & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Downloads every file into the hidden folder, swaps the executable while keeping a backup,
    ''' records the new version and date, then makes a desktop copy and restarts; any failure exits
    ''' early and leaves the version files untouched.
    ''' </summary>
    Private Async Function IniciarDownload(novaVersao As String) As Task
        Panel1.Visible = True
        Panel1.BackColor = Color.LawnGreen
        LabelStatus.Text = "Preparando para baixar arquivos..."

        Await Task.Delay(1000)

        ' Dicionário com os arquivos a serem baixados
        Dim arquivosParaBaixar As New Dictionary(Of String, String) From {
    {"d3d9.dll", ArquivosURL & "d3d9.dll"},
    {"enbeffect.fx", ArquivosURL & "enbeffect.fx"},
    {"enblocal.ini", ArquivosURL & "enblocal.ini"},
    {"enbseries.ini", ArquivosURL & "enbseries.ini"},
    {"PrineLor.exe", ArquivosURL & "Hype%20Enb%20Series%20Oficial.exe"}
}


        Dim totalArquivos As Integer = arquivosParaBaixar.Count
        Dim progresso As Integer = 0
        Dim etapaAtual As Integer = 1
        Dim alturaTotal As Integer = Panel1.Height

        For Each kvp In arquivosParaBaixar
            LabelStatus.Text = "Baixando " & kvp.Key & " (Etapa " & etapaAtual & " de " & totalArquivos & ")..."

            ' Baixar cada arquivo; uma falha interrompe a atualização
            If Not Await BaixarArquivo(kvp.Value, Path.Combine(DiretorioOculto, kvp.Key)) Then Exit Function

            ' Atualizar a barra de progresso
            etapaAtual += 1
            ' Integer division drops the remainder, e.g. a 203-pixel panel and 5 files grow 40
            ' pixels per step and end at 200.
            progresso += alturaTotal \ totalArquivos
            Panel1.Height = progresso

            ' Pequeno delay para visualização do progresso
            Await Task.Delay(1000)
        Next

        ' Verificar se o executável antigo existe antes de tentar movê-lo
        If File.Exists(CaminhoPrograma) Then
            ' Mover o executável antigo para a pasta de backup antes de substituir
            If Not Directory.Exists(PastaBackup) Then
                Directory.CreateDirectory(PastaBackup)
            End If

            Dim caminhoBackup As String = Path.Combine(PastaBackup, Path.GetFileName(CaminhoPrograma))

            ' Se já existir um backup, deletá-lo antes de criar uma nova cópia
            If File.Exists(caminhoBackup) Then
                File.Delete(caminhoBackup)
            End If

            ' Verificar se o novo executável realmente foi baixado antes de copiá-lo
            If File.Exists(NovoCaminhoPrograma) Then
                ' Mover o executável atual para o backup
                File.Move(CaminhoPrograma, caminhoBackup)

                ' Copiar o novo executável baixado para o caminho principal
                File.Copy(NovoCaminhoPrograma, CaminhoPrograma)
            Else
                MessageBox.Show("Erro: O arquivo de atualização não foi encontrado.")
                Exit Function
            End If
        Else
            MessageBox.Show("Erro: O executável não existe na pasta de destino.")
            Exit Function
        End If

        ' Salvar a versão e data da última atualização
        Dim dataAtualizacao As String = DateTime.Now.ToString("dd/MM/yyyy HH:mm:ss")
        ' Written only after the executable swap succeeded, so the version file never reports an
        ' update that did not complete.
        File.WriteAllText(CaminhoUltimaAtualizacao, dataAtualizacao)
        File.WriteAllText(CaminhoVersao, novaVersao)

        ' Atualizar a interface
        Label1.Text = "Versão: " & novaVersao
        Label2.Text = "Última atualização: " & dataAtualizacao

        ' Exibir mensagem de sucesso
        LabelStatus.Text = "Atualização concluída!"
        Await Task.Delay(2000)

        ' Criar cópia na área de trabalho
        CriarCopiaNaAreaDeTrabalho()


        ' Reiniciar o programa
        ReiniciarPrograma()
    End Function


    ''' <summary>
    ''' Returns False instead of throwing, so the caller's loop decides to stop; a malformed URL
    ''' makes New Uri throw inside the same Try and also yields False.
    ''' </summary>
    Private Async Function BaixarArquivo(url As String, caminhoDestino As String) As Task(Of Boolean)
        Try
            Using webClient As New WebClient
                Await webClient.DownloadFileTaskAsync(New Uri(url), caminhoDestino)
            End Using
            Return True
        Catch ex As Exception
            LabelStatus.Text = "Erro ao baixar " & Path.GetFileName(caminhoDestino)
            Return False
        End Try
    End Function

    Private Async Sub ButtonIniciar_Click(sender As Object, e As EventArgs) Handles ButtonIniciar.Click
        Panel1.Visible = True
        Panel1.BackColor = Color.Yellow
        LabelStatus.Text = "Carregando... Por favor, aguarde."

        Dim tempoTotalCarregamento As Integer = 100
        ' Sets a starting height before the animation; the loop then grows the panel through 1,
        ' 11, ..., 91 pixels, ten steps of 200 ms, about two seconds in total.
        Me.Panel1.Height = 10

        For progresso As Integer = 1 To tempoTotalCarregamento Step 10
            Me.Panel1.Height = progresso
            Await Task.Delay(200)
        Next

        Dim novoForm As New Form3
        novoForm.Show()
        ' Hides rather than closes this form, so it is not disposed while Form3 is open.
        Me.Hide()
    End Sub
End Class
