Namespace My

    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Operacoes_Basica_Com_ArquivosTexto.Form1
        End Sub

    End Class

End Namespace
