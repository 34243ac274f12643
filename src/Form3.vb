Public Class Form3
    ''' <summary>
    ''' Percent complete from 0 to 100, reset on each click and raised by one per tick.
    ''' </summary>
    Private progresso As Integer = 0

    Private WithEvents timer As New Timer()
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        progresso = 0
        Painel1.Width = 0
        LabelPorcentagem.Text = "0%"
        ' 100 steps at 50 ms each fill the bar in about five seconds.
        timer.Interval = 50
        timer.Start()
    End Sub

    Private Sub Timer_Tick(sender As Object, e As EventArgs) Handles timer.Tick
        If progresso < 100 Then
            progresso += 1

            Dim larguraTotal As Integer = 800
            ' Scales percent onto a fixed 800-pixel width, e.g. 25 gives 200.
            Painel1.Width = CInt(progresso / 100.0 * larguraTotal)
            LabelPorcentagem.Text = progresso & "%"
        Else
            ' Stopped before the modal message box so ticks arriving during it cannot repeat this
            ' branch.
            timer.Stop()
            MessageBox.Show("Carregamento concluído!", "Sucesso")
            Form4.Show()
            Me.Hide()
        End If
    End Sub

End Class
