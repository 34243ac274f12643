''' <summary>
''' Tests Form4 through UiSession, which runs each body on the shared UI thread, records every
''' message box text and clicks Yes or OK. The copy tests write ENB files into TelnoRel with
''' WriteEnbFiles and get back an empty game folder under Root. CopyTo sets the form's private
''' pastaGTA field and text box, clicks ButtonIniciar and waits until the private timer is disabled.
''' Only then do the tests check the recorded messages, the copied files and the two panel widths.
''' </summary>
Public Class Form4Tests
    Inherits FormTest

    ''' <summary>
    ''' Each copy test writes these four names into TelnoRel and expects them in the game folder;
    ''' the missing-file test keeps only the first three, so enbseries.ini is absent.
    ''' </summary>
    Private Shared ReadOnly EnbFiles As String() = {"d3d9.dll", "enbeffect.fx", "enblocal.ini", "enbseries.ini"}
    ''' <summary>
    ''' The last box a successful copy shows; the tests compare it with the final recorded message.
    ''' </summary>
    Private Const Success As String = "Arquivos da ENB copiados com sucesso para a pasta do GTA!"

    <Fact>
    Public Sub LoadFillsTheComboBoxesAndSelectsTheFirstItem()
        UiSession.Run(
            Sub(ui)
                Dim form4 As New Form4()
                form4.Show()
                ' Each combo box must list its options in exactly this order, and Load must select
                ' the first one.
                AssertOptions(form4.ComboBoxENB, "ENB - PC FORTE", "ENB - PC MÉDIO", "ENB - PC FRACO", "ENB - PC SUPER FRACO")
                AssertOptions(form4.ComboBoxDesempenho, "Reduzir consumo de memória", "Melhorar desempenho", "Desempenho equilibrado", "Desempenho máximo")
                AssertOptions(form4.ComboBoxGraficos, "Melhorar Gráficos da ENB", "Reduzir Gráficos da ENB")
                AssertOptions(form4.ComboBoxDesempenhoMTA, "Otimizar MTA", "Aumentar FPS", "Melhorar latência")
            End Sub)
    End Sub

    Private Shared Sub AssertOptions(comboBox As ComboBox, ParamArray options As String())
        ' Items are compared in order, and Cast(Of String) throws if any item is not a string.
        Assert.Equal(options, comboBox.Items.Cast(Of String)())
        Assert.Equal(0, comboBox.SelectedIndex)
    End Sub

    <Fact>
    Public Sub IniciarWithoutAFolderAsksForOne()
        UiSession.Run(
            Sub(ui)
                Dim form4 As New Form4()
                form4.Show()
                form4.ButtonIniciar.PerformClick()
                ' The answerer timer records boxes on its 100 ms ticks, so the test pumps messages
                ' until the box has been seen.
                ui.WaitFor(Function() ui.Messages.Count = 1)
                Assert.Equal("Selecione o local do GTA primeiro.", ui.Messages(0))
                ' An unchanged "Status" label shows that no copy started.
                Assert.Equal("Status", form4.LabelPainel1.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub CopyPutsTheEnbFilesInTheGameFolder()
        UiSession.Run(
            Sub(ui)
                Dim gameFolder = WriteEnbFiles(EnbFiles)
                Dim form4 = ShowAndCopy(ui, gameFolder)
                ' Equality on the whole list fails if any extra box appears, so the confirmation
                ' and the success box must be the only two.
                Assert.Equal({"Você deseja realmente copiar os arquivos da ENB para a pasta do GTA?", Success}, ui.Messages)
                For Each name In EnbFiles
                    ' The "ENB " prefix written by WriteEnbFiles proves each file came from
                    ' TelnoRel.
                    Assert.Equal("ENB " & name, File.ReadAllText(Path.Combine(gameFolder, name)))
                Next
                Assert.Equal(500, form4.Panel1.Width)
                Assert.Equal(620, form4.Panel2.Width)
            End Sub)
    End Sub

    <Fact>
    Public Sub SecondCopyRunsBothBarsAndReportsSuccessAgain()
        UiSession.Run(
            Sub(ui)
                Dim form4 = ShowAndCopy(ui, WriteEnbFiles(EnbFiles))
                ' GTA2 is a fresh folder, so any file in it can only come from the second copy.
                Dim secondFolder = Directory.CreateDirectory(Path.Combine(Root, "GTA2")).FullName
                ' Cleared so that Last() reports the second run's outcome.
                ui.Messages.Clear()
                CopyTo(ui, form4, secondFolder)
                Assert.Equal(Success, ui.Messages.Last())
                ' Where keeps the array order, so this passes only if all four files exist.
                Assert.Equal(EnbFiles, EnbFiles.Where(Function(name) File.Exists(Path.Combine(secondFolder, name))))
                Assert.Equal(620, form4.Panel2.Width)
            End Sub)
    End Sub

    <Fact>
    Public Sub IniciarAgainDuringACopyLeavesNoTimerRunning()
        UiSession.Run(
            Sub(ui)
                Dim gameFolder = WriteEnbFiles(EnbFiles)
                Dim form4 As New Form4()
                form4.Show()
                SetPrivate(form4, "pastaGTA", gameFolder)
                form4.ButtonIniciar.PerformClick()
                ' Waiting for Panel1 to reach 100 makes the next click land while the first copy
                ' is still running.
                ui.WaitFor(Function() form4.Panel1.Width >= 100)
                CopyTo(ui, form4, gameFolder)
                Assert.Equal(Success, ui.Messages.Last())
                ' If any timer were still copying, d3d9.dll would reappear during the 500 ms
                ' pause.
                File.Delete(Path.Combine(gameFolder, "d3d9.dll"))
                ui.Pause(500)
                Assert.False(File.Exists(Path.Combine(gameFolder, "d3d9.dll")))
            End Sub)
    End Sub

    <Fact>
    Public Sub MissingFileIsReportedByNameAndNotAsSuccess()
        UiSession.Run(
            Sub(ui)
                Dim gameFolder = WriteEnbFiles(EnbFiles.Take(3).ToArray())
                ShowAndCopy(ui, gameFolder)
                Assert.Equal({"Você deseja realmente copiar os arquivos da ENB para a pasta do GTA?", "O arquivo enbseries.ini não foi encontrado na pasta da ENB."}, ui.Messages)
                ' enblocal.ini, the third file, is copied before the missing fourth file is
                ' reported.
                Assert.True(File.Exists(Path.Combine(gameFolder, "enblocal.ini")))
            End Sub)
    End Sub

    ' TelnoRel holds the given files; returns an empty game folder.
    Private Function WriteEnbFiles(names As String()) As String
        ' TelnoRel sits under Root/data, the folder that FormTest points XDG_DATA_HOME at.
        Directory.CreateDirectory(TelnoRel)
        For Each name In names
            File.WriteAllText(Path.Combine(TelnoRel, name), "ENB " & name)
        Next
        Return Directory.CreateDirectory(Path.Combine(Root, "GTA")).FullName
    End Function

    ' Shows Form4 and copies into the game folder.
    Private Shared Function ShowAndCopy(ui As UiSession, gameFolder As String) As Form4
        Dim form4 As New Form4()
        form4.Show()
        CopyTo(ui, form4, gameFolder)
        Return form4
    End Function

    ' Chooses the folder as Procurar does (the field and the text box), answers "Yes" to "Iniciar"
    ' and waits until the form's timer stops.
    Private Shared Sub CopyTo(ui As UiSession, form4 As Form4, folder As String)
        ' Procurar sets both the private field and the text box, so both are set here by
        ' reflection.
        SetPrivate(form4, "pastaGTA", folder)
        form4.TextBoxPastaGTA.Text = folder
        form4.ButtonIniciar.PerformClick()
        ' The answerer clicks Yes on the confirmation during this wait; a disabled timer marks the
        ' end of the copy.
        ui.WaitFor(Function() Not CType(GetPrivate(form4, "timer"), Timer).Enabled)
    End Sub
End Class
