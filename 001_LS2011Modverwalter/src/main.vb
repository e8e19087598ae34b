''' <summary>
''' Main window of a mod manager. It lists the files of the folder stored in My.Settings.ls_path in
''' ListView1, with each item's Tag holding that file's full path. From there the user can copy
''' files in, delete selected, checked or all files, and send one to the edit form for unpacking.
''' Each handler that changes the folder calls aktualisieren afterwards, so the list and the count
''' label match the folder again. Editing unpacks into a "file" folder under the startup path, which
''' the exit menu removes before the program ends.
''' </summary>
Public Class main

    Private Sub main_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Application.Exit raises this event again; the closing is already under way then.
        If e.CloseReason = CloseReason.ApplicationExitCall Then Exit Sub
        ' The loader form is closed first, and then Application.Exit ends the whole program rather
        ' than only this window.
        My.Forms.modverwalter_load.Close()
        Application.Exit()
    End Sub


    Private Sub LöschenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LöschenToolStripMenuItem.Click

        ' After one confirmation, the file behind each selected item is deleted through the full
        ' path kept in its Tag. The list is then rebuilt so the removed files no longer appear.
        If MsgBox("Wollen Sie wirklichen den ausgewählten Mod löschen?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            For Each ls As ListViewItem In ListView1.SelectedItems

                If ls.Selected = True Then
                    IO.File.Delete(ls.Tag)
                End If
            Next
            aktualisieren()
        End If
    End Sub


    ''' <summary>
    ''' Rebuilds ListView1 from the top-level files of the mod folder; subfolders are not listed. If
    ''' the folder does not exist, DirectoryInfo.GetFiles throws.
    ''' </summary>
    Sub aktualisieren()
        ListView1.Items.Clear()

        Dim ModPath As String
        ModPath = My.Settings.ls_path
        ' A trailing backslash is stripped only when the path is longer than three characters, so
        ' "D:\mods\" becomes "D:\mods" while a drive root such as "C:\" keeps its backslash.
        If ModPath.EndsWith("\") And ModPath.Length > 3 Then
            ModPath = ModPath.Substring(0, ModPath.Length - 1)
        End If

        Dim dirinfo As IO.DirectoryInfo = New IO.DirectoryInfo(ModPath)
        Dim files As IO.FileInfo()
        files = dirinfo.GetFiles()
        Dim My_File As IO.FileInfo
        For Each My_File In files

            With ListView1
                ' The item text is only the file name. The Tag keeps the full path that the delete
                ' and edit handlers use to reach the file.
                With .Items.Add(My_File.Name)
                    .Tag = My_File.FullName
                End With


            End With

        Next
        Label1.Text = "Mods: " & ListView1.Items.Count
    End Sub

    Private Sub BeendenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BeendenToolStripMenuItem.Click
        ' Counts only the top-level files of the unpack folder. The folder is deleted only if it
        ' holds at least one file, so an empty folder, or one holding only subfolders, stays in
        ' place.
        If IO.Directory.Exists(Application.StartupPath & "\file") Then
            Dim Dateianzahl As Integer = 0

            Dim dirinfo As IO.DirectoryInfo = New IO.DirectoryInfo(Application.StartupPath & "\file")
            Dim files As IO.FileInfo()
            files = dirinfo.GetFiles()
            Dim My_File As IO.FileInfo
            For Each My_File In files
                Dateianzahl = Dateianzahl + 1
            Next

            If Not Dateianzahl = 0 Then
                DeleteFolder()
            End If
        End If
        My.Forms.modverwalter_load.Close()
        Application.Exit()
    End Sub


    ''' <summary>
    ''' Deletes the "\file" folder into which the mod editor unpacks.
    ''' </summary>
    Sub DeleteFolder()
        ' The True argument deletes the folder recursively, including every subfolder and file in
        ' it.
        IO.Directory.Delete(Application.StartupPath & "\file", True)
    End Sub

    Private Sub EigenschaftenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EigenschaftenToolStripMenuItem.Click


        ' Each selected item's path is given to the edit form, and that archive is unpacked into
        ' the "file" folder under the startup path. With several items selected, they are handled
        ' in turn, and archivpath ends up holding the last one.
        For Each ls As ListViewItem In ListView1.SelectedItems

            If ls.Selected = True Then
                My.Forms.modverwaltung_mod_edit.archivpath = ls.Tag
                My.Forms.modverwaltung_mod_edit.DecompressData(Application.StartupPath & "\file", ls.Tag)

            End If
        Next

    End Sub

    Private Sub ListView1_ItemSelectionChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles ListView1.ItemSelectionChanged

        ' The context menu's delete entry is enabled only while at least one item is selected.
        If ListView1.SelectedItems.Count = 0 Then
            LöschenToolStripMenuItem.Enabled = False
        Else
            LöschenToolStripMenuItem.Enabled = True
        End If
    End Sub

    Private Sub ModHinzufügenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ModHinzufügenToolStripMenuItem.Click
        OpenFileDialog1.ShowDialog()
    End Sub

    Private Sub OpenFileDialog1_FileOk(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles OpenFileDialog1.FileOk

        ' This ListView is never shown. Each item's text holds the source path and subitem 1 the
        ' target file name, which queues the copies until every prompt has been answered.
        Dim ListView2 As New ListView
        ListView2.Items.Clear()
        For Each dateiname As String In OpenFileDialog1.FileNames
            Dim fi As New IO.FileInfo(dateiname)

            ' A name that already exists in the mod folder is queued only if the user agrees to
            ' overwrite it. Declining skips just that file, and the other files are still copied.
            If IO.File.Exists(My.Settings.ls_path & "\" & fi.Name) = True Then
                If MsgBox("Der Mod " & fi.Name & " ist bereits vorhanden. Wollen Sie diesen Mod überschreiben?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    ListView2.Items.Add(fi.FullName).SubItems.Add(fi.Name)
                End If
            Else
                ListView2.Items.Add(fi.FullName).SubItems.Add(fi.Name)
            End If
        Next

        For Each ls As ListViewItem In ListView2.Items
            ' The overwrite flag True lets Copy replace a file the user confirmed above. New names
            ' are simply created.
            IO.File.Copy(ls.Text, My.Settings.ls_path & "\" & ls.SubItems(1).Text, True)

        Next

        aktualisieren()
    End Sub

    Private Sub LöschenToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LöschenToolStripMenuItem1.Click
        ' Same deletion as the context menu entry, reached from the edit menu instead.
        If MsgBox("Wollen Sie wirklichen den ausgewählten Mod löschen?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            For Each ls As ListViewItem In ListView1.SelectedItems

                If ls.Selected = True Then
                    IO.File.Delete(ls.Tag)
                End If
            Next
            aktualisieren()
        End If
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        My.Forms.About.ShowDialog()
    End Sub

    Private Sub AktualisierenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AktualisierenToolStripMenuItem.Click
        aktualisieren()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Applies the action chosen in ComboBox1 to the checked items. "Löschen" deletes each
        ' checked file after a single confirmation, "Demarkieren" unchecks them, and any other
        ' text does nothing.
        If ComboBox1.Text = "Löschen" Then
            If MsgBox("Wollen Sie wirklich alle ausgewählten Mods löschen?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                For Each ls As ListViewItem In ListView1.Items

                    If ls.Checked = True Then
                        IO.File.Delete(ls.Tag)
                    End If
                Next
                aktualisieren()
            End If
        ElseIf ComboBox1.Text = "Demarkieren" Then
            For Each ls As ListViewItem In ListView1.CheckedItems
                ls.Checked = False
            Next

        End If
        ' The combo text is cleared in every case, so each action has to be chosen again.
        ComboBox1.Text = ""
    End Sub

    Private Sub AlleModsMarkierenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AlleModsMarkierenToolStripMenuItem.Click
        For Each ls As ListViewItem In ListView1.Items
            ls.Checked = True
        Next
    End Sub

    Private Sub AlleModsDemarkierenToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AlleModsDemarkierenToolStripMenuItem.Click
        For Each ls As ListViewItem In ListView1.Items
            ls.Checked = False
        Next
    End Sub

    Private Sub AlleModsLöschenToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AlleModsLöschenToolStripMenuItem1.Click
        If MsgBox("Wollen Sie wirklich alle ausgewählten Mods löschen?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ' Deletes the file of every listed item, whatever its check or selection state.
            For Each ls As ListViewItem In ListView1.Items
                IO.File.Delete(ls.Tag)
            Next

            aktualisieren()
        End If
    End Sub

    Private Sub BackupErstellenToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles BackupErstellenToolStripMenuItem.Click
        My.Forms.backup_assistant.ShowDialog()
    End Sub

    Private Sub BackupManagerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackupManagerToolStripMenuItem.Click
        My.Forms.backup_manager.ShowDialog()
    End Sub

    Private Sub EinstellungenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EinstellungenToolStripMenuItem.Click
        My.Forms.settings.ShowDialog()
    End Sub

    Private Sub ModBearbeitenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModBearbeitenToolStripMenuItem.Click
        For Each ls As ListViewItem In ListView1.SelectedItems

            If ls.Selected = True Then
                My.Forms.modverwaltung_mod_edit.archivpath = ls.Tag
                My.Forms.modverwaltung_mod_edit.DecompressData(Application.StartupPath & "\file", ls.Tag)

            End If
        Next
    End Sub

    Private Sub BearbeitenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BearbeitenToolStripMenuItem.Click
        ' Sets the edit menu entries when the menu is clicked. All entries are disabled when the
        ' list is empty. When nothing is selected, all are enabled except delete and edit, because
        ' those act on the selection. Otherwise all are enabled.
        If ListView1.Items.Count = 0 Then
            For Each ls As ToolStripItem In BearbeitenToolStripMenuItem.DropDownItems
                ls.Enabled = False
            Next

        ElseIf ListView1.SelectedItems.Count = 0 Then
            For Each ls As ToolStripItem In BearbeitenToolStripMenuItem.DropDownItems
                ls.Enabled = True
            Next
            LöschenToolStripMenuItem1.Enabled = False
            ModBearbeitenToolStripMenuItem.Enabled = False
        Else
            For Each ls As ToolStripItem In BearbeitenToolStripMenuItem.DropDownItems
                ls.Enabled = True
            Next
        End If


    End Sub

    Private Sub AufUpdatesÜberprüfenToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AufUpdatesÜberprüfenToolStripMenuItem.Click
        System.Diagnostics.Process.Start(Application.StartupPath & "\Updater\LS 2011 Modverwalter Updater.exe", "-1.0.0.0")
    End Sub

End Class
