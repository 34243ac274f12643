''' <summary>
''' Covers the start path: Form1's load, and the hand-off from Form1 to Form3 and from Form3 to
''' Form4. No update server runs in these tests, so Form1's check fails, and the tests wait for its
''' error status and its one error box before acting. Each hand-off test clicks a button, waits
''' until the next form is in Application.OpenForms, then checks which form is visible.
''' </summary>
Public Class StartTests
    Inherits FormTest

    <Fact>
    Public Sub Form1_LoadCreatesTelnoRelAndReportsUnreachableServer()
        UiSession.Run(
            Sub(ui)
                Dim form1 As New Form1()
                form1.Show()
                ' The status text and the recorded error box both arrive asynchronously, so the
                ' test waits for both.
                ui.WaitFor(Function() form1.LabelStatus.Text = "Erro ao verificar atualizações." AndAlso ui.Messages.Count = 1)
                ' With TelnoRel empty, Load writes these default version and last-update files.
                Assert.Equal("1.0.0", File.ReadAllText(Path.Combine(TelnoRel, "versao.txt")))
                Assert.Equal("Nunca atualizado", File.ReadAllText(Path.Combine(TelnoRel, "ultima_atualizacao.txt")))
                Assert.Equal("Versão: 1.0.0", form1.Label1.Text)
                Assert.Equal("Última atualização: Nunca atualizado", form1.Label2.Text)
                Assert.StartsWith("Erro: ", ui.Messages(0))
            End Sub)
    End Sub

    <Fact>
    Public Sub Form1_IniciarRunsTheBarThenOpensForm3()
        UiSession.Run(
            Sub(ui)
                Dim form1 As New Form1()
                form1.Show()
                ui.WaitFor(Function() form1.LabelStatus.Text = "Erro ao verificar atualizações." AndAlso ui.Messages.Count = 1)
                form1.ButtonIniciar.PerformClick()
                ui.WaitFor(Function() Application.OpenForms.OfType(Of Form3)().Any())
                Assert.True(Application.OpenForms.OfType(Of Form3)().Single().Visible)
                Assert.False(form1.Visible)
                ' A Panel1 height of 91 is the bar's final size after the click.
                Assert.Equal(91, form1.Panel1.Height)
                Assert.Equal("Carregando... Por favor, aguarde.", form1.LabelStatus.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub Form3_AcessarFillsTheBarThenOpensForm4()
        UiSession.Run(
            Sub(ui)
                Dim form3 As New Form3()
                form3.Show()
                form3.Button1.PerformClick()
                ui.WaitFor(Function() Application.OpenForms.OfType(Of Form4)().Any())
                ' The percentage label must already read 100% by the time Form4 opens.
                Assert.Equal("100%", form3.LabelPorcentagem.Text)
                Assert.Equal({"Carregamento concluído!"}, ui.Messages)
                Assert.True(Application.OpenForms.OfType(Of Form4)().Single().Visible)
                Assert.False(form3.Visible)
            End Sub)
    End Sub
End Class
