Imports ICSharpCode.SharpZipLib.Zip

Public Class modverwaltung_mod_edit

    Public archivpath As String
    Dim folder As String

    ''' <summary>
    ''' Empties folder, unpacks the archive into it and shows its modDesc.xml. An archive without
    ''' one is only reported.
    ''' </summary>
    Public Sub DecompressData(ByVal folder As String, ByVal archive As String)
        Me.folder = folder
        If IO.Directory.Exists(folder) Then IO.Directory.Delete(folder, True)
        Dim zip As New FastZip
        zip.ExtractZip(archive, folder, Nothing)

        If Not IO.File.Exists(folder & "\modDesc.xml") Then
            MsgBox("Der Mod " & IO.Path.GetFileName(archive) & " enthält keine modDesc.xml.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        TextBox1.Text = IO.File.ReadAllText(folder & "\modDesc.xml")
        ShowDialog()
    End Sub

    ''' <summary>
    ''' Writes the text back and packs the folder into the archive again, replacing it.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        IO.File.WriteAllText(folder & "\modDesc.xml", TextBox1.Text)
        Dim zip As New FastZip
        zip.CreateZip(archivpath, folder, True, Nothing)
        Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Close()
    End Sub
End Class
