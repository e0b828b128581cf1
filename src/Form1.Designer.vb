<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.grbOperacoes = New System.Windows.Forms.GroupBox()
        Me.btnCriar = New System.Windows.Forms.Button()
        Me.btnEscrever = New System.Windows.Forms.Button()
        Me.btnLer = New System.Windows.Forms.Button()
        Me.btnCopiar = New System.Windows.Forms.Button()
        Me.btnMover = New System.Windows.Forms.Button()
        Me.btnDeletar = New System.Windows.Forms.Button()
        Me.btnSair = New System.Windows.Forms.Button()
        Me.rtbTexto = New System.Windows.Forms.RichTextBox()
        Me.txtArquivoTexto = New System.Windows.Forms.TextBox()
        Me.btnLocalizar = New System.Windows.Forms.Button()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.ofd1 = New System.Windows.Forms.OpenFileDialog()
        Me.grbOperacoes.SuspendLayout()
        Me.SuspendLayout()
        '
        'grbOperacoes
        '
        Me.grbOperacoes.Controls.Add(Me.btnSair)
        Me.grbOperacoes.Controls.Add(Me.btnDeletar)
        Me.grbOperacoes.Controls.Add(Me.btnMover)
        Me.grbOperacoes.Controls.Add(Me.btnCopiar)
        Me.grbOperacoes.Controls.Add(Me.btnLer)
        Me.grbOperacoes.Controls.Add(Me.btnEscrever)
        Me.grbOperacoes.Controls.Add(Me.btnCriar)
        Me.grbOperacoes.Location = New System.Drawing.Point(12, 502)
        Me.grbOperacoes.Name = "grbOperacoes"
        Me.grbOperacoes.Size = New System.Drawing.Size(713, 68)
        Me.grbOperacoes.TabIndex = 0
        Me.grbOperacoes.TabStop = False
        Me.grbOperacoes.Text = "Operações"
        '
        'btnCriar
        '
        Me.btnCriar.Location = New System.Drawing.Point(7, 20)
        Me.btnCriar.Name = "btnCriar"
        Me.btnCriar.Size = New System.Drawing.Size(93, 42)
        Me.btnCriar.TabIndex = 0
        Me.btnCriar.Text = "Criar Arquivo Texto"
        Me.btnCriar.UseVisualStyleBackColor = True
        '
        'btnEscrever
        '
        Me.btnEscrever.Location = New System.Drawing.Point(106, 20)
        Me.btnEscrever.Name = "btnEscrever"
        Me.btnEscrever.Size = New System.Drawing.Size(93, 42)
        Me.btnEscrever.TabIndex = 0
        Me.btnEscrever.Text = "Escrever para o Arquivo Texto"
        Me.btnEscrever.UseVisualStyleBackColor = True
        '
        'btnLer
        '
        Me.btnLer.Location = New System.Drawing.Point(205, 19)
        Me.btnLer.Name = "btnLer"
        Me.btnLer.Size = New System.Drawing.Size(93, 42)
        Me.btnLer.TabIndex = 0
        Me.btnLer.Text = "Ler um Arquivo Texto"
        Me.btnLer.UseVisualStyleBackColor = True
        '
        'btnCopiar
        '
        Me.btnCopiar.Location = New System.Drawing.Point(304, 19)
        Me.btnCopiar.Name = "btnCopiar"
        Me.btnCopiar.Size = New System.Drawing.Size(93, 42)
        Me.btnCopiar.TabIndex = 0
        Me.btnCopiar.Text = "Copiar um Arquivo Texto"
        Me.btnCopiar.UseVisualStyleBackColor = True
        '
        'btnMover
        '
        Me.btnMover.Location = New System.Drawing.Point(403, 19)
        Me.btnMover.Name = "btnMover"
        Me.btnMover.Size = New System.Drawing.Size(93, 42)
        Me.btnMover.TabIndex = 0
        Me.btnMover.Text = "Mover Arquivo Texto"
        Me.btnMover.UseVisualStyleBackColor = True
        '
        'btnDeletar
        '
        Me.btnDeletar.Location = New System.Drawing.Point(502, 19)
        Me.btnDeletar.Name = "btnDeletar"
        Me.btnDeletar.Size = New System.Drawing.Size(93, 42)
        Me.btnDeletar.TabIndex = 0
        Me.btnDeletar.Text = "Deletar Arquivo Texto"
        Me.btnDeletar.UseVisualStyleBackColor = True
        '
        'btnSair
        '
        Me.btnSair.Location = New System.Drawing.Point(601, 20)
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Size = New System.Drawing.Size(93, 42)
        Me.btnSair.TabIndex = 0
        Me.btnSair.Text = "Sair"
        Me.btnSair.UseVisualStyleBackColor = True
        '
        'rtbTexto
        '
        Me.rtbTexto.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtbTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtbTexto.Location = New System.Drawing.Point(19, 44)
        Me.rtbTexto.Name = "rtbTexto"
        Me.rtbTexto.Size = New System.Drawing.Size(706, 450)
        Me.rtbTexto.TabIndex = 1
        Me.rtbTexto.Text = ""
        '
        'txtArquivoTexto
        '
        Me.txtArquivoTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtArquivoTexto.Location = New System.Drawing.Point(98, 18)
        Me.txtArquivoTexto.Name = "txtArquivoTexto"
        Me.txtArquivoTexto.Size = New System.Drawing.Size(592, 22)
        Me.txtArquivoTexto.TabIndex = 2
        Me.txtArquivoTexto.Text = "c:\dados\teste.txt"
        '
        'btnLocalizar
        '
        Me.btnLocalizar.Location = New System.Drawing.Point(688, 16)
        Me.btnLocalizar.Name = "btnLocalizar"
        Me.btnLocalizar.Size = New System.Drawing.Size(37, 23)
        Me.btnLocalizar.TabIndex = 3
        Me.btnLocalizar.Text = "..."
        Me.btnLocalizar.UseVisualStyleBackColor = True
        '
        'lblInfo
        '
        Me.lblInfo.AutoSize = True
        Me.lblInfo.Location = New System.Drawing.Point(19, 22)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(73, 13)
        Me.lblInfo.TabIndex = 4
        Me.lblInfo.Text = "Arquivo Texto"
        '
        'ofd1
        '
        Me.ofd1.FileName = "OpenFileDialog1"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.ClientSize = New System.Drawing.Size(748, 580)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.btnLocalizar)
        Me.Controls.Add(Me.txtArquivoTexto)
        Me.Controls.Add(Me.rtbTexto)
        Me.Controls.Add(Me.grbOperacoes)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Operações Básicas com Arquivos Textos"
        Me.grbOperacoes.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grbOperacoes As System.Windows.Forms.GroupBox
    Friend WithEvents btnSair As System.Windows.Forms.Button
    Friend WithEvents btnDeletar As System.Windows.Forms.Button
    Friend WithEvents btnMover As System.Windows.Forms.Button
    Friend WithEvents btnCopiar As System.Windows.Forms.Button
    Friend WithEvents btnLer As System.Windows.Forms.Button
    Friend WithEvents btnEscrever As System.Windows.Forms.Button
    Friend WithEvents btnCriar As System.Windows.Forms.Button
    Friend WithEvents rtbTexto As System.Windows.Forms.RichTextBox
    Friend WithEvents txtArquivoTexto As System.Windows.Forms.TextBox
    Friend WithEvents btnLocalizar As System.Windows.Forms.Button
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents ofd1 As System.Windows.Forms.OpenFileDialog

End Class
