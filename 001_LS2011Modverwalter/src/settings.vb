Public Class settings

    Private Sub settings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Text = My.Settings.ls_path
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        FolderBrowserDialog1.SelectedPath = TextBox1.Text
        If FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then
            TextBox1.Text = FolderBrowserDialog1.SelectedPath
        End If
    End Sub

    ''' <summary>
    ''' A folder that does not exist is refused and the saved one is shown again; otherwise the
    ''' folder is saved and main lists it.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If Not IO.Directory.Exists(TextBox1.Text) Then
            MsgBox("Der Ordner " & TextBox1.Text & " existiert nicht.", MsgBoxStyle.Exclamation)
            TextBox1.Text = My.Settings.ls_path
            Exit Sub
        End If
        My.Settings.ls_path = TextBox1.Text
        My.Settings.Save()
        main.aktualisieren()
        Close()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Close()
    End Sub
End Class
