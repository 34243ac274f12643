Imports System.Text.RegularExpressions

' Form1's update check and update against the stub update server (stubs/updates), which each
' test serves itself on the loopback port that the tests' App.config names.
Public Class UpdateTests
    Inherits FormTest

    ''' <summary>
    ''' Goes four levels up from the test binaries to the repository root, where stubs and src live.
    ''' </summary>
    Private Shared ReadOnly RepoRoot As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", ".."))
    ''' <summary>
    ''' Root folder of the http.server, holding copies of the stubs plus any files a test adds.
    ''' </summary>
    Private ReadOnly Served As String = Path.Combine(Root, "served")
    ''' <summary>
    ''' A fake program path that replaces Form1's CaminhoPrograma, so the update never touches the
    ''' real executable.
    ''' </summary>
    Private ReadOnly ProgramPath As String = Path.Combine(Root, "app", "PrineLor.exe")

    ' Serves a copy of stubs/updates and returns the version on offer.
    Private Function StartServer() As String
        Directory.CreateDirectory(Served)
        For Each stub In Directory.GetFiles(Path.Combine(RepoRoot, "stubs", "updates"))
            File.Copy(stub, Path.Combine(Served, Path.GetFileName(stub)))
        Next
        ' Standard error is redirected and read asynchronously so the server's request log cannot
        ' fill the pipe and block it; UseShellExecute must be False for redirection.
        Dim server = Process.Start(New ProcessStartInfo("python3", "-m http.server 8731 --bind 127.0.0.1 --directory """ & Served & """") With {.UseShellExecute = False, .RedirectStandardError = True})
        server.BeginErrorReadLine()
        Dim limit = DateTime.Now.AddSeconds(20)
        ' Tries a connection every 100 ms; once 20 seconds have passed, the When filter no longer
        ' catches the SocketException, and the test fails with it.
        Do
            Try
                Using client As New Net.Sockets.TcpClient("127.0.0.1", 8731)
                End Using
                Exit Do
            Catch ex As Net.Sockets.SocketException When DateTime.Now < limit
                Threading.Thread.Sleep(100)
            End Try
        Loop
        ' Trimmed, so a trailing newline in the stub does not break comparisons with the form's
        ' labels.
        Return File.ReadAllText(Path.Combine(Served, "Versao.txt")).Trim()
    End Function

    ' The file name that the last entry of Form1's download list asks for, as the README tells a user.
    Private Shared Function NewProgramName() As String
        Dim source = File.ReadAllText(Path.Combine(RepoRoot, "src", "Form1.vb"))
        ' Captures every string literal that follows ArquivosURL & and takes the last one;
        ' unescaping turns, for example, %20 into a space.
        Return Uri.UnescapeDataString(Regex.Matches(source, "ArquivosURL & ""([^""]+)""").Cast(Of Match)().Last().Groups(1).Value)
    End Function

    ' The processes that name a path under this test's folder: the server and a restarted program.
    Private Function ProcessesUnder(folder As String) As List(Of Process)
        Return Process.GetProcesses().Where(
            Function(p)
                Try
                    ' On Linux, /proc/<pid>/cmdline holds a process's arguments; the server's
                    ' includes Served and a restarted program's includes ProgramPath, both under
                    ' Root.
                    Return File.ReadAllText("/proc/" & p.Id & "/cmdline").Contains(folder)
                Catch ex As IOException
                    ' A process that exits between listing and reading has no cmdline file any
                    ' more, and is skipped.
                    Return False
                End Try
            End Function).ToList()
    End Function

    Public Overrides Sub Dispose()
        ' Killing these processes first releases port 8731 and the files under Root before the
        ' base class deletes it.
        For Each leftOver In ProcessesUnder(Root)
            leftOver.Kill()
            leftOver.WaitForExit()
        Next
        MyBase.Dispose()
    End Sub

    ' Shows Form1 as if it ran from an "old program" in this test's app folder.
    Private Function ShowForm1WithOldProgram() As Form1
        Directory.CreateDirectory(Path.GetDirectoryName(ProgramPath))
        File.WriteAllText(ProgramPath, "old program")
        Dim form1 As New Form1()
        ' Set before Show because Load starts the update check.
        SetPrivate(form1, "CaminhoPrograma", ProgramPath)
        form1.Show()
        Return form1
    End Function

    <Fact>
    Public Sub SameVersionIsReportedAsUpToDate()
        Dim versao = StartServer()
        Directory.CreateDirectory(TelnoRel)
        ' With the local version equal to the one on offer, the form must report that it is up to
        ' date.
        File.WriteAllText(Path.Combine(TelnoRel, "versao.txt"), versao)
        UiSession.Run(
            Sub(ui)
                Dim form1 As New Form1()
                form1.Show()
                ui.WaitFor(Function() form1.LabelStatus.Text = "Você já está com a versão mais recente.")
                Assert.Equal({"Versão Online: " & versao & vbCrLf & "Versão Atual: " & versao}, ui.Messages)
                Assert.Equal("Versão: " & versao, form1.Label1.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub NewVersionAnsweredNoDownloadsNothing()
        StartServer()
        UiSession.Run(
            Sub(ui)
                ui.YesNoAnswer = "No"
                Dim form1 As New Form1()
                form1.Show()
                ui.WaitFor(Function() form1.LabelStatus.Text = "Nenhuma atualização será feita.")
                Assert.Equal("Nova atualização disponível! Deseja baixar?", ui.Messages.Last())
                ' Only the two files Load writes remain, so nothing was downloaded after the No.
                Assert.Equal({"ultima_atualizacao.txt", "versao.txt"}, Directory.GetFiles(TelnoRel).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f))
            End Sub)
    End Sub

    <Fact>
    Public Sub FailedDownloadStopsTheUpdate()
        StartServer()
        UiSession.Run(
            Sub(ui)
                Dim form1 = ShowForm1WithOldProgram()
                ui.WaitFor(Function() form1.LabelStatus.Text = "Erro ao baixar PrineLor.exe")
                ' The pause checks that the update does not go on after the failed download.
                ui.Pause(3000)
                Assert.Equal("Erro ao baixar PrineLor.exe", form1.LabelStatus.Text)
                Assert.Equal("1.0.0", File.ReadAllText(Path.Combine(TelnoRel, "versao.txt")))
                Assert.Equal("Versão: 1.0.0", form1.Label1.Text)
                Assert.Equal("old program", File.ReadAllText(ProgramPath))
                Assert.False(Directory.Exists(Path.Combine(TelnoRel, "Backup")))
            End Sub)
    End Sub

    <Fact>
    Public Sub NewVersionAnsweredYesUpdatesAndRestartsTheProgram()
        Dim versao = StartServer()
        ' The test assembly's own bytes stand in for the new program, served under the name that
        ' NewProgramName reads from Form1's source.
        Dim newProgram = File.ReadAllBytes(GetType(Form1).Assembly.Location)
        File.WriteAllBytes(Path.Combine(Served, NewProgramName()), newProgram)
        UiSession.Run(
            Sub(ui)
                Dim form1 = ShowForm1WithOldProgram()
                ' A process whose command line names ProgramPath means the updated program was
                ' started.
                ui.WaitFor(Function() ProcessesUnder(ProgramPath).Any())
                ui.WaitFor(Function() Not form1.Visible)
                Assert.Equal({"Versão Online: " & versao & vbCrLf & "Versão Atual: 1.0.0", "Nova atualização disponível! Deseja baixar?"}, ui.Messages)
                For Each name In {"d3d9.dll", "enbeffect.fx", "enblocal.ini", "enbseries.ini"}
                    Assert.Equal(File.ReadAllText(Path.Combine(Served, name)), File.ReadAllText(Path.Combine(TelnoRel, name)))
                Next
                Assert.Equal(newProgram, File.ReadAllBytes(Path.Combine(TelnoRel, "PrineLor.exe")))
                Assert.Equal(versao, File.ReadAllText(Path.Combine(TelnoRel, "versao.txt")))
                Dim updated = File.ReadAllText(Path.Combine(TelnoRel, "ultima_atualizacao.txt"))
                ' ParseExact throws if the saved time is not in this format, which fails the test.
                DateTime.ParseExact(updated, "dd/MM/yyyy HH:mm:ss", Globalization.CultureInfo.InvariantCulture)
                Assert.Equal("Versão: " & versao, form1.Label1.Text)
                Assert.Equal("Última atualização: " & updated, form1.Label2.Text)
                Assert.Equal("Atualização concluída!", form1.LabelStatus.Text)
                ' The old program is backed up, then ProgramPath and the desktop copy both hold
                ' the new bytes.
                Assert.Equal("old program", File.ReadAllText(Path.Combine(TelnoRel, "Backup", "PrineLor.exe")))
                Assert.Equal(newProgram, File.ReadAllBytes(ProgramPath))
                Assert.Equal(newProgram, File.ReadAllBytes(Path.Combine(Desktop, "PrineLor (Atualizado).exe")))
            End Sub)
    End Sub
End Class
