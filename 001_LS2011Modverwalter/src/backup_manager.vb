''' <summary>
''' Lists the full backups kept in the backup\full folder under the startup path and lets the user
''' delete or restore the selected ones. The load handler creates that folder if it is missing, then
''' fills the list through aktualisieren. aktualisieren reads each row's timestamp from the file
''' name and stores the file's full path in the item's Tag. Delete and restore both read that Tag
''' from the selected rows. Delete refreshes the list afterwards. Restore removes every .zip
''' directly in My.Settings.ls_path, then passes the archive and target folder to the loading form,
''' which does the extraction.
''' </summary>
Public Class backup_manager

    Dim form As New Form
    Dim max As Integer

    Private Sub backup_manager_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' The folder must exist before aktualisieren runs, because DirectoryInfo.GetFiles throws
        ' DirectoryNotFoundException for a missing directory.
        If System.IO.Directory.Exists(Application.StartupPath & "\backup\full") = False Then
            System.IO.Directory.CreateDirectory(Application.StartupPath & "\backup\full")
        End If

        aktualisieren()
    End Sub

    Sub aktualisieren()
        ListView1.Items.Clear()
        Dim di As New IO.DirectoryInfo(Application.StartupPath & "\backup\full")
        Dim aryFi As IO.FileInfo() = di.GetFiles()
        Dim fi As IO.FileInfo

        For Each fi In aryFi
            Dim itm As ListViewItem
            ' Names are expected as seven leading characters, then a number, then a four-character
            ' extension. For example, seven characters followed by "129000000000000000.zip" leaves
            ' "129000000000000000" after both Remove calls. Names shorter than eleven characters
            ' make Remove throw.
            Dim datum As String = fi.Name.Remove(0, 7)

            datum = datum.Remove(datum.Length - 4, 4)

            itm = ListView1.Items.Add("Komplett")
            ' The digit string is converted implicitly to Long and read as a Windows file time,
            ' which is then shown in local time. The space between date and time becomes " \ ".
            itm.SubItems.Add(DateTime.FromFileTime(datum).ToString.Replace(" ", " \ "))
            itm.SubItems.Add(GetFileSize(fi.FullName))
            ' The delete and restore handlers use this path.
            itm.Tag = fi.FullName
            itm = Nothing
        Next
    End Sub

    ''' <summary>
    ''' Returns a readable size: bytes below 1024, then KB, MB or GB with two decimals. For example,
    ''' 1536 bytes gives 1536 / 1024 = 1.5, shown as "1.50 KB". A missing file, or any exception,
    ''' gives "0 bytes".
    ''' </summary>
    Public Shared Function GetFileSize(ByVal path As String) As String

        Try
            ' Get the information about the file and store it into an object
            Dim file As New System.IO.FileInfo(path)

            Dim FileSize As Single
            If (file.Exists = False) Then
                FileSize = 0
            Else
                FileSize = file.Length
            End If

            ' Check and see what the file size is and return that value
            Select Case FileSize
                Case 0 To 1023
                    Return CStr(FileSize) & " Bytes"
                Case 1024 To 1048575
                    Return Format(FileSize / 1024, "###0.00") & " KB"
                Case 1048576 To 1073741823
                    Return Format(FileSize / 1048576.0, "###0.00") & " MB"
                Case Is > 1073741823
                    Return Format(FileSize / 1073741824.0, "###0.00") & " GB"
            End Select

            Return "0 bytes"
        Catch ex As Exception
            Return "0 bytes"
        End Try

    End Function

    Private Sub LöschenToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles LöschenToolStripMenuItem.Click
        If MsgBox("Wollen Sie das ausgewählte Backup wirklich löschen?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ' Several rows can be selected at once. Files already gone are skipped instead of
            ' raising an error.
            For Each itm As ListViewItem In ListView1.Items
                If itm.Selected = True Then
                    If System.IO.File.Exists(itm.Tag) = True Then
                        System.IO.File.Delete(itm.Tag)
                    End If
                End If
            Next

            aktualisieren()
        End If
    End Sub

    Private Sub WiederherstellenToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles WiederherstellenToolStripMenuItem.Click
        If MsgBox("Wollen Sie wirklich ihre Mods wiederherstellten?" & vbNewLine & vbNewLine & "Info: Bereits vorhandene Dateien werden gelöscht und überschrieben!", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            For Each itm As ListViewItem In ListView1.Items
                If itm.Selected = True Then
                    ' löschen
                    Dim di As New IO.DirectoryInfo(My.Settings.ls_path)
                    Dim aryFi As IO.FileInfo() = di.GetFiles("*.zip")
                    Dim fi As IO.FileInfo

                    For Each fi In aryFi
                        If System.IO.File.Exists(fi.FullName) = True Then
                            System.IO.File.Delete(fi.FullName)
                        End If
                    Next

                    ' auspacken
                    loading.archiv = itm.Tag
                    loading.folder = My.Settings.ls_path
                    loading.Show()
                End If
            Next
        End If

    End Sub
End Class
