''' <summary>
''' xUnit tests that press Form1's buttons with PerformClick, while Dialogs.Answer replies to every
''' modal dialog a press opens and hands back the dialog messages for the asserts. xUnit builds a
''' new instance for each test, so every test gets its own shown form whose path box names teste.txt
''' inside a new random temporary folder. Dispose then removes the form and the folder with all its
''' contents. The file itself is never created here: each test writes it only when it needs content.
''' </summary>
Public Class Form1Tests
    Implements IDisposable

    Private ReadOnly form As New Form1()
    ''' <summary>
    ''' Created as the field initializes, so the folder starts empty; the tests that list its
    ''' entries rely on teste.txt being the only thing in it.
    ''' </summary>
    Private ReadOnly folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
    Private ReadOnly arquivo As String = Path.Combine(folder, "teste.txt")
    Private ReadOnly NL As String = Environment.NewLine

    Public Sub New()
        ' PerformClick does nothing on a button that cannot be selected, so the form must be
        ' visible before any test presses one.
        form.Show()
        form.txtArquivoTexto.Text = arquivo
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Dispose()
        Directory.Delete(folder, True)
    End Sub

    ''' <summary>
    ''' The default "" accepts a dialog's text box empty; passing Nothing cancels it instead.
    ''' </summary>
    Private Function Press(button As Button, Optional typed As String = "") As List(Of String)
        Return Dialogs.Answer(AddressOf button.PerformClick, typed)
    End Function

    <Fact>
    Public Sub StartOpensForm1AsMainForm()
        Dim main As Form = Nothing
        ' MyApplication.Main blocks in its own message loop until its main form closes; this timer
        ' ticks inside that loop, picks the new Form1 (not this test's instance) and closes it so
        ' Main returns.
        Using timer As New Timer With {.Interval = 50}
            AddHandler timer.Tick,
                Sub()
                    ' Stopped first so a later tick cannot look for a second form after the first
                    ' is closed.
                    timer.Stop()
                    main = Application.OpenForms.OfType(Of Form1).First(Function(f) f IsNot form)
                    main.Close()
                End Sub
            timer.Start()
            My.MyApplication.Main(New String() {})
        End Using
        Assert.Equal("Operações Básicas com Arquivos Textos", main.Text)
    End Sub

    <Fact>
    Public Sub SairClosesTheForm()
        form.btnSair.PerformClick()
        Assert.True(form.IsDisposed)
    End Sub

    <Fact>
    Public Sub CriarWritesTheTextAndShowsIt()
        ' A successful Criar opens no dialog at all, so the list of messages is empty.
        Assert.Empty(Press(form.btnCriar))
        Assert.Equal("Lanvevio .net - Quase tudo para Visual Basic", File.ReadAllText(arquivo))
        Assert.Equal("Lanvevio .net - Quase tudo para Visual Basic", form.rtbTexto.Text)
    End Sub

    <Fact>
    Public Sub EscreverAppendsTheLines()
        Press(form.btnCriar)
        Assert.Empty(Press(form.btnEscrever))
        ' The block opens with a newline, so Escrever adds lines after the existing text rather
        ' than replacing it; EndsWith allows for the text Criar wrote first.
        Dim added = NL & "Visual Basic" & NL & "http://www.lanvevio.example" & NL & "Lanvevio .net" & NL
        Assert.EndsWith(added, File.ReadAllText(arquivo))
        Assert.EndsWith(added, form.rtbTexto.Text)
    End Sub

    <Fact>
    Public Sub LerShowsTheFile()
        File.WriteAllText(arquivo, "linha 1" & NL & "linha 2")
        Assert.Empty(Press(form.btnLer))
        Assert.Equal("linha 1" & NL & "linha 2", form.rtbTexto.Text)
    End Sub

    <Fact>
    Public Sub CopiarCopiesToTheAnsweredPath()
        File.WriteAllText(arquivo, "conteudo")
        Dim destino = Path.Combine(folder, "copia.txt")
        ' The first message is the input dialog's title, where destino is typed; the second is the
        ' result box.
        Assert.Equal({"Procurar por nome", "Arquivo copiado com sucesso"}, Press(form.btnCopiar, destino))
        Assert.Equal("conteudo", File.ReadAllText(destino))
        Assert.True(File.Exists(arquivo))
    End Sub

    <Fact>
    Public Sub CopiarReplacesAnExistingDestination()
        File.WriteAllText(arquivo, "novo")
        Dim destino = Path.Combine(folder, "copia.txt")
        File.WriteAllText(destino, "antigo e mais longo")
        Press(form.btnCopiar, destino)
        Assert.Equal("novo", File.ReadAllText(destino))
        ' Copying a file onto itself ends in an error message, and the source keeps its content.
        Assert.StartsWith("Erro : ", Press(form.btnCopiar, arquivo).Last())
        Assert.Equal("novo", File.ReadAllText(arquivo))
    End Sub

    <Fact>
    Public Sub MoverMovesIntoTheAnsweredFolder()
        File.WriteAllText(arquivo, "conteudo")
        ' The trailing separator matters: the moved file takes a new name matching teste1 followed
        ' by digits inside this folder.
        Dim pasta = Directory.CreateDirectory(Path.Combine(folder, "destino")).FullName & Path.DirectorySeparatorChar
        Assert.Equal({"Procurar por nome", "Arquivo movido com sucesso"}, Press(form.btnMover, pasta))
        Assert.False(File.Exists(arquivo))
        Dim movido = Assert.Single(Directory.GetFiles(pasta))
        Assert.Matches("teste1\d+\.txt$", movido)
        Assert.Equal("conteudo", File.ReadAllText(movido))
        File.WriteAllText(arquivo, "sem separador")
        ' Given the same folder without its trailing separator, the move still lands inside it,
        ' giving two files.
        Press(form.btnMover, pasta.TrimEnd(Path.DirectorySeparatorChar))
        Assert.Equal(2, Directory.GetFiles(pasta).Length)
    End Sub

    <Fact>
    Public Sub DeletarDeletesTheFileAndClearsTheText()
        File.WriteAllText(arquivo, "conteudo")
        form.rtbTexto.Text = "conteudo"
        Assert.Equal({"Arquivo deletado com sucesso"}, Press(form.btnDeletar))
        Assert.False(File.Exists(arquivo))
        Assert.Equal("", form.rtbTexto.Text)
    End Sub

    <Fact>
    Public Sub LocalizarPutsThePickedFileInTheBox()
        Dim escolhido = Path.Combine(folder, "escolhido.txt")
        File.WriteAllText(escolhido, "")
        form.txtArquivoTexto.Text = ""
        ' The path goes into the file dialog's editable file-name box and is accepted.
        Press(form.btnLocalizar, escolhido)
        Assert.Equal(escolhido, form.txtArquivoTexto.Text)
    End Sub

    <Fact>
    Public Sub AnEmptyPathIsAskedForAndNothingIsDone()
        File.WriteAllText(arquivo, "conteudo")
        form.txtArquivoTexto.Text = ""
        ' With an empty path each of the six buttons shows the same single prompt and changes
        ' neither the file nor the text box.
        For Each button In {form.btnCriar, form.btnEscrever, form.btnLer, form.btnCopiar, form.btnMover, form.btnDeletar}
            Assert.Equal({"Informe o nome do arquivo texto "}, Press(button))
        Next
        Assert.Equal({arquivo}, Directory.GetFileSystemEntries(folder))
        Assert.Equal("conteudo", File.ReadAllText(arquivo))
        Assert.Equal("", form.rtbTexto.Text)
    End Sub

    <Fact>
    Public Sub CriarRefusesAnExistingFileOrAMissingFolder()
        File.WriteAllText(arquivo, "conteudo")
        Assert.Equal({"Ja existe um arquivo com esse nome "}, Press(form.btnCriar))
        Assert.Equal("conteudo", File.ReadAllText(arquivo))
        form.txtArquivoTexto.Text = Path.Combine(folder, "falta", "teste.txt")
        Assert.StartsWith("Erro : ", Assert.Single(Press(form.btnCriar)))
    End Sub

    <Fact>
    Public Sub LerAndEscreverReportAMissingFile()
        Assert.Equal({"Arquivo não encontrado "}, Press(form.btnLer))
        Assert.Equal({"Arquivo não encontrado "}, Press(form.btnEscrever))
        Assert.False(File.Exists(arquivo))
    End Sub

    <Fact>
    Public Sub CopiarAndMoverCancelledOrIntoAMissingFolderDoNothing()
        File.WriteAllText(arquivo, "conteudo")
        For Each button In {form.btnCopiar, form.btnMover}
            ' Nothing cancels the input dialog, which the form reports as an invalid destination.
            Assert.Equal({"Procurar por nome", "Arquivo de destino inválido "}, Press(button, Nothing))
            Assert.StartsWith("Erro : ", Press(button, Path.Combine(folder, "falta", "x")).Last())
        Next
        Assert.Equal({arquivo}, Directory.GetFileSystemEntries(folder))
    End Sub

End Class
