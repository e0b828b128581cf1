''' <summary>
''' A Windows form that lets the user pick a text file path and then create, append to, read, copy,
''' move or delete that file. The path always comes from txtArquivoTexto, which the browse button
''' fills from the open-file dialog or the user types by hand; that text box is the state the
''' handlers share. Each file action first rejects an empty box and checks File.Exists before
''' touching the disk. Create, append and read show the file's contents in rtbTexto, and delete
''' clears it. Copy and move ask for a destination through an InputBox.
''' </summary>
Public Class Form1

    Private Sub btnLocalizar_Click(sender As Object, e As EventArgs) Handles btnLocalizar.Click

        ' Multiselect is on, but only FileName, which is the first selected path, is copied into
        ' the box, so any extra selections are dropped.
        ofd1.Multiselect = True
        ofd1.Title = "Selecionar Arquivo"
        ofd1.InitialDirectory = "C:\dados"
        ofd1.Filter = "Texto (*.txt)|*.txt|Todos (*.*)|*.*"
        ofd1.CheckFileExists = True
        ofd1.CheckPathExists = True
        ofd1.FilterIndex = 1
        ' RestoreDirectory makes the dialog put the process's current directory back when it
        ' closes, so a relative path typed into the box later resolves against the same folder as
        ' before the dialog opened.
        ofd1.RestoreDirectory = True
        ofd1.ReadOnlyChecked = True
        ofd1.ShowReadOnly = True

        ' ShowDialog blocks until the dialog closes; on Cancel or any result other than OK, the
        ' box keeps its previous text.
        Dim userClicked As DialogResult = ofd1.ShowDialog()

        If userClicked = DialogResult.OK Then

            Try
                txtArquivoTexto.Text = ofd1.FileName
            Catch securityException As System.Security.SecurityException
                MessageBox.Show("Erro de segurança Contate o administrador de segurança da rede." & vbLf & vbLf & "Mensagem : " & securityException.Message & vbLf & vbLf & "Detalhes (enviar ao suporte):" & vbLf & vbLf & securityException.StackTrace)
            Catch ex As Exception
                MessageBox.Show("Erro : " & ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

        End If

    End Sub

    Private Sub btnSair_Click(sender As Object, e As EventArgs) Handles btnSair.Click

        Me.Close()

    End Sub

    Private Sub btnCriar_Click(sender As Object, e As EventArgs) Handles btnCriar.Click

        Dim Arquivo As String = ""
        ' Only an empty box is rejected. Spaces or an invalid path get through, File.Exists
        ' returns False for them, and the user sees the error from File.Create.
        If Not String.IsNullOrEmpty(txtArquivoTexto.Text) Then
            Arquivo = txtArquivoTexto.Text
        Else
            MessageBox.Show("Informe o nome do arquivo texto ", "Informe o nome do arquivo",
                MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtArquivoTexto.Focus()
            Exit Sub
        End If

        ' Create runs only for a path that does not exist yet, so the overwrite case of
        ' File.Create is never reached here; an existing file goes to the message in the Else
        ' branch.
        If Not System.IO.File.Exists(Arquivo) Then
            Try
                ' Criar ou sobrescrever o arquivo 
                Using fs As System.IO.FileStream = System.IO.File.Create(Arquivo)
                    Dim info As Byte()
                    ' UTF8Encoding(True) only affects GetPreamble, and GetBytes adds no byte-order
                    ' mark, so the file gets just the encoded text, one byte per character for
                    ' this ASCII-only sentence.
                    info = New System.Text.UTF8Encoding(True).GetBytes("Lanvevio .net - Quase tudo para Visual Basic")
                    ' Adicione o texto ao arquivo 
                    fs.Write(info, 0, info.Length)
                End Using

                ' The FileStream's Using block has already closed the file, so its bytes are on
                ' disk before it is reopened here; OpenText reads it as UTF-8.
                Using sr As System.IO.StreamReader = System.IO.File.OpenText(Arquivo)
                    rtbTexto.Text = sr.ReadToEnd
                End Using
            Catch ex As Exception
                MessageBox.Show("Erro : " & ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

        Else
            MessageBox.Show("Ja existe um arquivo com esse nome ", "Informe o nome do arquivo",
                MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    Private Sub btnEscrever_Click(sender As Object, e As EventArgs) Handles btnEscrever.Click
        Dim Arquivo As String = ""
        If Not String.IsNullOrEmpty(txtArquivoTexto.Text) Then
            Arquivo = txtArquivoTexto.Text
        Else
            MessageBox.Show("Informe o nome do arquivo texto ", "Nome do arquivo", MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtArquivoTexto.Focus()
            Exit Sub
        End If

        ' Appending requires an existing file, and the True argument opens the writer in append
        ' mode, so each click adds four lines to the end instead of replacing the content.
        If System.IO.File.Exists(Arquivo) Then
            ' Criar um arquivo para escrita.
            Using sw As New System.IO.StreamWriter(Arquivo, True)
                ' Adicionar algum texto ao arquivo.
                sw.WriteLine()
                sw.WriteLine("Visual Basic")
                sw.WriteLine("http://www.lanvevio.example")
                sw.WriteLine("Lanvevio .net")
            End Using

            ' The writer was disposed at End Using, which flushes its buffer, so this reread
            ' already includes the appended lines.
            Using sr As System.IO.StreamReader = System.IO.File.OpenText(Arquivo)
                rtbTexto.Text = sr.ReadToEnd
            End Using

        Else
            MessageBox.Show("Arquivo não encontrado ", "Nome do arquivo", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    Private Sub btnLer_Click(sender As Object, e As EventArgs) Handles btnLer.Click

        Dim Arquivo As String = ""
        If Not String.IsNullOrEmpty(txtArquivoTexto.Text) Then
            Arquivo = txtArquivoTexto.Text
        Else
            MessageBox.Show("Informe o nome do arquivo texto ", "Informe o nome do arquivo",
                MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtArquivoTexto.Focus()
            Exit Sub
        End If

        If System.IO.File.Exists(Arquivo) Then
            ' Abra o fluxo e leia o arquivo de conteúdo.
            Using sr As System.IO.TextReader = New System.IO.StreamReader(Arquivo)
                rtbTexto.Text = sr.ReadToEnd()
            End Using

        Else
            MessageBox.Show("Arquivo não encontrado ", "Nome do arquivo", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    Private Sub btnCopiar_Click(sender As Object, e As EventArgs) Handles btnCopiar.Click

        Dim Msg As String = "Informe o nome e local do arquivo de destino "
        Dim Titulo As String = "Procurar por nome"
        Dim Padrao As String = "c:\dados\testecopia.txt"
        ' InputBox measures XPos and YPos in twips from the top-left of the screen, not in pixels.
        Dim PosX As Integer = 750
        Dim PosY As Integer = 300
        Dim ArquivoDestino As String
        Dim Arquivo As String = ""
        If Not String.IsNullOrEmpty(txtArquivoTexto.Text) Then
            Arquivo = txtArquivoTexto.Text
        Else
            MessageBox.Show("Informe o nome do arquivo texto ", "Informe o nome do arquivo",
                MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtArquivoTexto.Focus()
            Exit Sub
        End If

        ' InputBox returns an empty string when the user presses Cancel, so the check below treats
        ' a cancel the same as an empty destination.
        ArquivoDestino = InputBox(Msg, Titulo, Padrao, PosX, PosY)

        If Not String.IsNullOrEmpty(ArquivoDestino) Then
            If System.IO.File.Exists(Arquivo) Then
                ' File.Copy without the overwrite flag throws if the target exists, so any old
                ' target is removed first, unless it is the source itself.
                Try
                    ' Comparing full paths without regard to case catches the same file written
                    ' two ways, such as a relative and an absolute form. In that case the target
                    ' is not deleted, and Copy then throws because the target exists; the Catch
                    ' reports it and the source is left untouched.
                    If System.IO.File.Exists(ArquivoDestino) AndAlso Not String.Equals(System.IO.Path.GetFullPath(ArquivoDestino), System.IO.Path.GetFullPath(Arquivo), StringComparison.OrdinalIgnoreCase) Then
                        'verificar se ja existe um arquivo de destino com esse nome
                        'se existir deleto ele 
                        System.IO.File.Delete(ArquivoDestino)
                    End If

                    System.IO.File.Copy(Arquivo, ArquivoDestino)
                    MessageBox.Show("Arquivo copiado com sucesso", "Cópia", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Catch ex As Exception
                    MessageBox.Show("Erro : " & ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Else
                MessageBox.Show("Arquivo não encontrado ", "Nome do arquivo", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Else
            MessageBox.Show("Arquivo de destino inválido ", "Informe o nome e caminho do arquivo de destino",
                MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    Private Sub btnMover_Click(sender As Object, e As EventArgs) Handles btnMover.Click

        ' Unlike copy, the user gives only a folder here; the file name is generated below.
        Dim Msg As String = "Informe apenas o local do arquivo de destino "
        Dim Titulo As String = "Procurar por nome"
        Dim Padrao As String = "c:\dados\"
        Dim PosX As Integer = 750
        Dim PosY As Integer = 300
        Dim ArquivoDestino As String
        Dim Arquivo As String = ""
        If Not String.IsNullOrEmpty(txtArquivoTexto.Text) Then
            Arquivo = txtArquivoTexto.Text
        Else
            MessageBox.Show("Informe o nome do arquivo texto ", "Nome do arquivo", MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtArquivoTexto.Focus()
            Exit Sub
        End If

        ArquivoDestino = InputBox(Msg, Titulo, Padrao, PosX, PosY)

        If Not String.IsNullOrEmpty(ArquivoDestino) Then


            ' Path.Combine adds the backslash when the input has none, so with ticks 123 both
            ' "c:\dados\" and "c:\dados" give "c:\dados\teste1123.txt".
            Try
                ' Ticks counts 100-nanosecond intervals, so each click produces a new name; with a
                ' default of "c:\dados\" and ticks 638000000000000000, the target becomes
                ' "c:\dados\teste1638000000000000000.txt".
                Dim caminho As String = System.IO.Path.Combine(ArquivoDestino, "teste1" & DateTime.Now.Ticks & ".txt")

                If System.IO.File.Exists(Arquivo) Then
                    ' After the move, the text box still holds the old path, so any later action
                    ' reports the file as not found until a new path is entered.
                    System.IO.File.Move(Arquivo, caminho)
                    MessageBox.Show("Arquivo movido com sucesso", "Mover arquivo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    MessageBox.Show("Arquivo não encontrado ", "Nome do arquivo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Catch ex As Exception
                MessageBox.Show("Erro : " & ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Else
            MessageBox.Show("Arquivo de destino inválido ", "Informe o nome e caminho do arquivo de destino",
                MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    Private Sub btnDeletar_Click(sender As Object, e As EventArgs) Handles btnDeletar.Click

        Dim Arquivo As String = ""
        If Not String.IsNullOrEmpty(txtArquivoTexto.Text) Then
            Arquivo = txtArquivoTexto.Text
        Else
            MessageBox.Show("Informe o nome do arquivo texto ", "Nome do arquivo", MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtArquivoTexto.Focus()
            Exit Sub
        End If

        If System.IO.File.Exists(Arquivo) Then
            ' File.Delete removes the file outright rather than sending it to the Recycle Bin, and
            ' rtbTexto is cleared afterwards so it no longer shows the contents of a file that is
            ' gone.
            System.IO.File.Delete(Arquivo)
            MessageBox.Show("Arquivo deletado com sucesso", "Deletar arquivo", MessageBoxButtons.OK, MessageBoxIcon.Information)
            rtbTexto.Clear()
        Else
            MessageBox.Show("Arquivo não encontrado ", "Informe o nome do arquivo", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

End Class
