Imports LS_2011_Modverwalter

''' <summary>
''' The mod manager's jobs, run on its own forms as the program joins them: started by
''' modverwalter_load, clicked through main's menus, dialogs answered as a user does.
''' </summary>
Public Class ModverwalterTests

    ''' <summary>
    ''' xUnit makes a new instance of this class for each test, so every test gets its own empty
    ''' temp folder, which the constructor fills. Tests write this path into ls_path before the
    ''' program starts.
    ''' </summary>
    ReadOnly mods As String = NeuerOrdner()

    ''' <summary>
    ''' The program's default form instances. Ui.Schliesse sets each one to Nothing after a run, so
    ''' the next access here creates a fresh form instead of reaching a disposed one.
    ''' </summary>
    Friend Shared ReadOnly Property Formen As LS_2011_Modverwalter.My.MyProject.MyForms
        Get
            Return LS_2011_Modverwalter.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>
    ''' The program's settings object, shared by all tests. Starte overwrites ls_path on each start,
    ''' so a folder saved by an earlier test does not carry over into the next one.
    ''' </summary>
    Friend Shared ReadOnly Property Einstellungen As LS_2011_Modverwalter.My.MySettings
        Get
            Return LS_2011_Modverwalter.My.MySettings.Default
        End Get
    End Property

    Sub New()
        ' Three mods, already in sorted order, which the list assertions expect. Tests that add or
        ' remove mods change this folder directly on disk.
        For Each name As String In {"anhaenger.zip", "pflug.zip", "traktor.zip"}
            ModZip(mods, name)
        Next
    End Sub

    ''' <summary>Starts the program on the mods folder and returns its main window.</summary>
    Function Starte() As main
        ' A non-empty ls_path keeps modverwalter_load's tick from replacing it with the game's
        ' default folder. The wait pumps messages on the UI thread until that tick has listed the
        ' folder and shown main. It fails after 20 seconds.
        Einstellungen.ls_path = mods
        Formen.modverwalter_load.Show()
        Warte(Function() Formen.main.Visible)
        Return Formen.main
    End Function

    Function Liste(ByVal m As main) As String()
        ' Sorted, so the assertions do not depend on the order in which main adds its rows.
        Return m.ListView1.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).OrderBy(Function(t) t).ToArray()
    End Function

    ''' <summary>The list's row of that file name.</summary>
    Shared Function Eintrag(ByVal liste As ListView, ByVal name As String) As ListViewItem
        ' First throws when no row has that text, so a missing mod makes the test fail at this
        ' call.
        Return liste.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = name)
    End Function

    Function Dateien(ByVal ordner As String) As String()
        ' Only the files directly in the folder, sorted, and subfolders are left out. This checks
        ' what lies on disk, apart from what main lists.
        Return Directory.GetFiles(ordner).Select(Function(d) Path.GetFileName(d)).OrderBy(Function(t) t).ToArray()
    End Function

    <Fact>
    Sub Start_ListsTheModsFolder()
        ' Besides the list and the label, the start form must be hidden once main is showing.
        Ablauf(Sub()
                   Dim m As main = Starte()
                   Assert.Equal({"anhaenger.zip", "pflug.zip", "traktor.zip"}, Liste(m))
                   Assert.Equal("Mods: 3", m.Label1.Text)
                   Assert.False(Formen.modverwalter_load.Visible)
               End Sub)
    End Sub

    <Fact>
    Sub Start_FirstStartTakesTheGamesModsFolder()
        ' The same path that modverwalter_load builds when ls_path is empty. The folder is created
        ' so that the program finds it. angelegt records whether this test created it, and the
        ' cleanup in Finally runs only in that case.
        Dim spiel As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\My Games\FarmingSimulator2011\mods"
        Dim angelegt As Boolean = Not Directory.Exists(spiel)
        Directory.CreateDirectory(spiel)
        Try
            Ablauf(Sub()
                       ' An empty ls_path makes the first tick set the default folder. The
                       ' assertion runs on the UI thread after main has shown.
                       Einstellungen.ls_path = ""
                       Formen.modverwalter_load.Show()
                       Warte(Function() Formen.main.Visible)
                       Assert.Equal(spiel, Einstellungen.ls_path)
                   End Sub)
        Finally
            If angelegt Then Directory.Delete(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\My Games", True)
        End Try
    End Sub

    <Fact>
    Sub Aktualisieren_ReadsTheFolderAgain()
        Ablauf(Sub()
                   Dim m As main = Starte()
                   ' The folder changes without main knowing. The list must reflect the change
                   ' only after the Aktualisieren menu item reads the folder again.
                   File.Delete(Path.Combine(mods, "pflug.zip"))
                   ModZip(mods, "egge.zip")
                   m.AktualisierenToolStripMenuItem.PerformClick()
                   Assert.Equal({"anhaenger.zip", "egge.zip", "traktor.zip"}, Liste(m))
               End Sub)
    End Sub

    <Fact>
    Sub ModsHinzufuegen_CopiesThePickedZipsAndOverwritesOnlyAfterYes()
        ' The source holds one new mod and two that already exist in mods, so two overwrite
        ' prompts come up.
        Dim quelle As String = NeuerOrdner()
        ModZip(quelle, "egge.zip")
        ModZip(quelle, "pflug.zip")
        ModZip(quelle, "traktor.zip")
        ' Kept to prove afterwards that pflug.zip was not overwritten.
        Dim altPflug As Byte() = File.ReadAllBytes(Path.Combine(mods, "pflug.zip"))
        Ablauf(Sub()
                   Dim m As main = Starte()
                   ' Points the file dialog at the source folder, so the bare names typed into it
                   ' refer to files there.
                   m.OpenFileDialog1.InitialDirectory = quelle
                   ' The steps answer in order. First, Mono's file dialog takes the three quoted
                   ' names. Then No answers the first overwrite prompt and Yes the second. The
                   ' assertions below expect No to have kept pflug.zip and Yes to have replaced
                   ' traktor.zip.
                   m.ModHinzufügenToolStripMenuItem.PerformClick()
               End Sub,
               New Schritt With {.FormName = "DialogForm", .Aktion = Sub(f) Oeffne(f, """egge.zip"" ""pflug.zip"" ""traktor.zip""")},
               Box("No"), Box("Yes"))
        ' egge.zip is copied without a prompt: only two boxes are answered, and both belong to the
        ' existing mods.
        Assert.Equal({"anhaenger.zip", "egge.zip", "pflug.zip", "traktor.zip"}, Dateien(mods))
        Assert.Equal(altPflug, File.ReadAllBytes(Path.Combine(mods, "pflug.zip")))
        Assert.Equal(File.ReadAllBytes(Path.Combine(quelle, "traktor.zip")), File.ReadAllBytes(Path.Combine(mods, "traktor.zip")))
    End Sub

    ''' <summary>Types the file names into Mono's file dialog and clicks Open.</summary>
    Sub Oeffne(ByVal dialog As Form, ByVal namen As String)
        ' The dialog's controls lie nested inside other controls, so all of them are gathered
        ' recursively. sammle calls itself through the captured variable, which already holds the
        ' lambda by the time it runs.
        Dim alle As New List(Of Control)
        Dim sammle As Action(Of Control) = Sub(c)
                                              alle.Add(c)
                                              For Each kind As Control In c.Controls
                                                  sammle(kind)
                                              Next
                                          End Sub
        sammle(dialog)
        ' The names go into the first combo box whose text contains "zip", and the Open button
        ' then confirms them. First throws if the dialog has neither control.
        alle.OfType(Of ComboBox)().First(Function(c) c.Text.Contains("zip")).Text = namen
        alle.OfType(Of Button)().First(Function(b) b.Text = "Open").PerformClick()
    End Sub

    <Fact>
    Sub ModLoeschen_DeletesTheSelectedModAfterYes()
        Ablauf(Sub()
                   Dim m As main = Starte()
                   ' With no row selected, opening the Bearbeiten menu leaves deleting and editing
                   ' a single mod disabled, but deleting all mods enabled.
                   m.BearbeitenToolStripMenuItem.PerformClick()
                   Assert.False(m.LöschenToolStripMenuItem1.Enabled)
                   Assert.False(m.ModBearbeitenToolStripMenuItem.Enabled)
                   Assert.True(m.AlleModsLöschenToolStripMenuItem1.Enabled)
                   Dim pflug As ListViewItem = Eintrag(m.ListView1, "pflug.zip")
                   ' Selecting and then deselecting shows that LöschenToolStripMenuItem follows
                   ' the selection directly, without any menu being opened again.
                   pflug.Selected = True
                   pflug.Selected = False
                   Assert.False(m.LöschenToolStripMenuItem.Enabled)
                   pflug.Selected = True
                   Assert.True(m.LöschenToolStripMenuItem.Enabled)
                   m.BearbeitenToolStripMenuItem.PerformClick()
                   Assert.True(m.LöschenToolStripMenuItem1.Enabled)
                   ' Three deletes meet the three boxes in order. Yes removes pflug.zip, No keeps
                   ' traktor.zip, and the second try, answered Yes, removes it. Only anhaenger.zip
                   ' is left, in the list and on disk.
                   m.LöschenToolStripMenuItem1.PerformClick()
                   Eintrag(m.ListView1, "traktor.zip").Selected = True
                   m.LöschenToolStripMenuItem.PerformClick()
                   ' The row is selected again by name rather than relying on the selection
                   ' surviving the refused delete.
                   Eintrag(m.ListView1, "traktor.zip").Selected = True
                   m.LöschenToolStripMenuItem.PerformClick()
                   Assert.Equal({"anhaenger.zip"}, Liste(m))
               End Sub, Box("Yes"), Box("No"), Box("Yes"))
        Assert.Equal({"anhaenger.zip"}, Dateien(mods))
    End Sub

    <Fact>
    Sub AusgewaehlteMods_LosDeletesOrUnchecksTheCheckedMods()
        Ablauf(Sub()
                   Dim m As main = Starte()
                   ' Marking all and unmarking all act on the check boxes, not on the selection.
                   m.AlleModsMarkierenToolStripMenuItem.PerformClick()
                   Assert.Equal(3, m.ListView1.CheckedItems.Count)
                   m.AlleModsDemarkierenToolStripMenuItem.PerformClick()
                   Assert.Equal(0, m.ListView1.CheckedItems.Count)

                   m.ListView1.Items(0).Checked = True
                   m.ListView1.Items(1).Checked = True
                   ' With ComboBox1 empty, Button1 changes nothing. No box may appear here,
                   ' because the single Yes step belongs to the delete further down.
                   m.Button1.PerformClick()
                   Assert.Equal(3, m.ListView1.Items.Count)
                   ' Demarkieren unchecks both rows and then empties the combo box.
                   m.ComboBox1.Text = "Demarkieren"
                   m.Button1.PerformClick()
                   Assert.Equal(0, m.ListView1.CheckedItems.Count)
                   Assert.Equal("", m.ComboBox1.Text)

                   ' After Yes, only the checked traktor.zip is deleted. The other two mods stay
                   ' in the list and in the folder.
                   Eintrag(m.ListView1, "traktor.zip").Checked = True
                   m.ComboBox1.Text = "Löschen"
                   m.Button1.PerformClick()
                   Assert.Equal({"anhaenger.zip", "pflug.zip"}, Liste(m))
               End Sub, Box("Yes"))
        Assert.Equal({"anhaenger.zip", "pflug.zip"}, Dateien(mods))
    End Sub

    <Fact>
    Sub AlleModsLoeschen_EmptiesTheFolderAfterYes()
        Ablauf(Sub()
                   Dim m As main = Starte()
                   ' The first click is answered No and keeps all three mods. The second is
                   ' answered Yes and empties the folder, after which every item of the Bearbeiten
                   ' menu is disabled.
                   m.AlleModsLöschenToolStripMenuItem1.PerformClick()
                   Assert.Equal(3, m.ListView1.Items.Count)
                   m.AlleModsLöschenToolStripMenuItem1.PerformClick()
                   Assert.Equal("Mods: 0", m.Label1.Text)
                   m.BearbeitenToolStripMenuItem.PerformClick()
                   Assert.All(m.BearbeitenToolStripMenuItem.DropDownItems.Cast(Of ToolStripItem)(), Sub(i) Assert.False(i.Enabled))
               End Sub, Box("No"), Box("Yes"))
        Assert.Empty(Dateien(mods))
    End Sub

    <Fact>
    Sub ModBearbeiten_SavesTheEditedModDescIntoTheArchive()
        ' The edit form shows itself with ShowDialog, so the click at the end of body returns only
        ' after the step has acted. The timer still ticks, because the dialog's message loop runs
        ' on the same UI thread.
        Dim archiv As String = Path.Combine(mods, "pflug.zip")
        Dim gezeigt As String = Nothing
        Ablauf(Sub()
                   Dim m As main = Starte()
                   Eintrag(m.ListView1, "pflug.zip").Selected = True
                   m.ModBearbeitenToolStripMenuItem.PerformClick()
               End Sub,
               Bei(Of modverwaltung_mod_edit)(Sub(f)
                                                   ' The text is read before it is changed, to check
                                                   ' what DecompressData showed: the modDesc.xml that
                                                   ' ModZip wrote.
                                                   gezeigt = f.TextBox1.Text
                                                   f.TextBox1.Text = "<modDesc><title>Pflug XL</title></modDesc>"
                                                   f.Button1.PerformClick()
                                               End Sub))
        Assert.Equal("<modDesc><title>pflug.zip</title></modDesc>", gezeigt)
        ' After saving, the archive holds the new modDesc.xml and still has the model entry,
        ' because the whole unpacked folder is packed again.
        Dim inhalt As Dictionary(Of String, String) = Eintraege(archiv)
        Assert.Equal("<modDesc><title>Pflug XL</title></modDesc>", inhalt("modDesc.xml"))
        Assert.Equal("<i3D/>", inhalt("modell.i3d"))
    End Sub

    <Fact>
    Sub ModBearbeiten_AbbrechenOrNoModDescLeavesTheArchive()
        ' pflug.zip's bytes before the run. A cancelled edit must leave them unchanged.
        Dim pflug As String = Path.Combine(mods, "pflug.zip")
        Dim vorher As Byte() = File.ReadAllBytes(pflug)
        ' traktor.zip is replaced by an archive without modDesc.xml. Opening it only brings up a
        ' message box, answered OK, and no edit dialog.
        Zip(Path.Combine(mods, "traktor.zip"), "readme.txt", "kein Mod")
        Ablauf(Sub()
                   Dim m As main = Starte()
                   Eintrag(m.ListView1, "pflug.zip").Selected = True
                   m.EigenschaftenToolStripMenuItem.PerformClick()
                   ' Clears the selection so that only traktor.zip is selected for the second
                   ' open.
                   m.ListView1.SelectedItems.Clear()
                   Eintrag(m.ListView1, "traktor.zip").Selected = True
                   m.EigenschaftenToolStripMenuItem.PerformClick()
               End Sub,
               Bei(Of modverwaltung_mod_edit)(Sub(f)
                                                   f.TextBox1.Text = "geändert"
                                                   f.Button2.PerformClick()
                                               End Sub),
               Box("OK"))
        ' Neither open leaves the edit form showing at the end.
        Assert.Equal(vorher, File.ReadAllBytes(pflug))
        Assert.False(Formen.modverwaltung_mod_edit.Visible)
    End Sub

    <Fact>
    Sub BackupErstellen_PacksEachCheckedModIntoItsOwnArchive()
        ' The backup writes into this folder under the program's start path. The folder is removed
        ' first, so only this run's archives are counted.
        Dim einzeln As String = Application.StartupPath & "/backup/einzeln"
        If Directory.Exists(einzeln) Then Directory.Delete(einzeln, True)
        Ablauf(Sub()
                   Dim m As main = Starte()
                   ' The first Weiter, with nothing checked, brings up the warning box (answered
                   ' OK) and the assistant stays on its list. The second step checks two mods and
                   ' clicks Weiter again. That keeps only those two and moves on to page7.
                   m.BackupErstellenToolStripMenuItem.PerformClick()
               End Sub,
               Bei(Of backup_assistant)(Sub(f) f.Button1.PerformClick()),
               Box("OK"),
               Bei(Of backup_assistant)(Sub(f)
                                             Eintrag(f.Backup_List, "pflug.zip").Checked = True
                                             Eintrag(f.Backup_List, "traktor.zip").Checked = True
                                             f.Button1.PerformClick()
                                         End Sub))
        ' Each archive must hold exactly one entry, named after a mod. So the two checked mods
        ' give two archives, and anhaenger.zip gives none.
        Dim gesichert As String() = Directory.GetFiles(einzeln).Select(Function(a) Eintraege(a).Keys.Single()).OrderBy(Function(t) t).ToArray()
        Assert.Equal({"pflug.zip", "traktor.zip"}, gesichert)
        ' File.Open with FileShare.None below throws if any handle on pflug.zip is still open.
        Assert.All(Directory.GetFiles(einzeln), Sub(a) Assert.Matches("^backup_\d+\.zip$", Path.GetFileName(a)))
        ' The backup has closed the mods that it read.
        File.Open(Path.Combine(mods, "pflug.zip"), FileMode.Open, FileAccess.ReadWrite, FileShare.None).Close()
    End Sub

    ''' <summary>In the Backup Manager, selects the first row and clicks Wiederherstellen.</summary>
    Friend Shared Function WiederherstellenDerErstenZeile() As Schritt
        ' The first row is the one restored. It is used only where one backup is left in the list,
        ' so there is no doubt which backup that row is.
        Return Bei(Of backup_manager)(Sub(f)
                                          f.ListView1.Items(0).Selected = True
                                          f.WiederherstellenToolStripMenuItem.PerformClick()
                                      End Sub)
    End Function

    <Fact>
    Sub BackupManager_ListsDeletesAndRestoresBackups()
        ' Recreated empty, so the manager sees only the two backups written below.
        Dim full As String = Application.StartupPath & "/backup/full"
        If Directory.Exists(full) Then Directory.Delete(full, True)
        Directory.CreateDirectory(full)
        Dim zeit As Date = New Date(2011, 11, 5, 14, 30, 0)
        Dim quelle As String = NeuerOrdner()
        ' The name carries the time as a file time. The expected row below shows it as
        ' zeit.ToString, with each space turned into " \ ".
        Dim sicherung As String = Path.Combine(full, "backup_" & zeit.ToFileTime() & ".zip")
        ' A full backup is an archive whose entries are whole mod archives, here two mods that are
        ' not in the mods folder.
        Using archiv As New IO.Compression.ZipArchive(File.Create(sicherung), IO.Compression.ZipArchiveMode.Create)
            For Each name As String In {"egge.zip", "maehdrescher.zip"}
                Using eintrag As Stream = archiv.CreateEntry(name).Open()
                    Dim inhalt As Byte() = File.ReadAllBytes(ModZip(quelle, name))
                    eintrag.Write(inhalt, 0, inhalt.Length)
                End Using
            Next
        End Using
        Dim alt As String = Path.Combine(full, "backup_" & zeit.AddDays(-1).ToFileTime() & ".zip")
        ' 2048 zero bytes, which is not a valid archive, stamped one day older. Its size is
        ' expected as 2,00 KB. This row is deleted before anything is restored.
        File.WriteAllBytes(alt, New Byte(2047) {})
        Dim zeilen As String() = Nothing
        Dim nachher As String() = Nothing
        ' Yes deletes the old backup. The first restore is answered No and changes nothing. The
        ' second is answered Yes, and its result box OK. The manager is then closed so that body
        ' can go on.
        Ablauf(Sub()
                   Dim m As main = Starte()
                   m.BackupManagerToolStripMenuItem.PerformClick()
                   ' After the click returns, the test waits until no loading form is left before
                   ' it reads main's list.
                   Warte(Function() Not Application.OpenForms.Cast(Of Form)().Any(Function(f) TypeOf f Is loading))
                   nachher = Liste(m)
               End Sub,
               Bei(Of backup_manager)(Sub(f)
                                          ' Each row becomes its texts joined by "|", sorted so
                                          ' that the order of the listing does not matter.
                                          zeilen = f.ListView1.Items.Cast(Of ListViewItem)().Select(Function(i) String.Join("|", i.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text))).OrderBy(Function(t) t).ToArray()
                                          ' A row's Tag holds its backup's full path, which picks
                                          ' out the older file for deleting.
                                          f.ListView1.Items.Cast(Of ListViewItem)().First(Function(i) i.Tag = alt).Selected = True
                                          f.LöschenToolStripMenuItem.PerformClick()
                                      End Sub),
               Box("Yes"),
               WiederherstellenDerErstenZeile(),
               Box("No"),
               WiederherstellenDerErstenZeile(),
               Box("Yes"), Box("OK"),
               Bei(Of backup_manager)(Sub(f) f.Close()))
        ' The size's decimal separator depends on the culture, so both sides use a comma. The real
        ' backup's size comes from backup_manager.GetFileSize itself.
        Assert.Equal({"Komplett|" & zeit.AddDays(-1).ToString.Replace(" ", " \ ") & "|2,00 KB",
                      "Komplett|" & zeit.ToString.Replace(" ", " \ ") & "|" & backup_manager.GetFileSize(sicherung)}.OrderBy(Function(t) t).ToArray(),
                     zeilen.Select(Function(z) z.Replace("2.00 KB", "2,00 KB")).ToArray())
        ' Only the restored backup is left. The mods folder now holds exactly its two mods, and
        ' the three from the constructor are gone.
        Assert.Equal({Path.GetFileName(sicherung)}, Dateien(full))
        Assert.Equal({"egge.zip", "maehdrescher.zip"}, Dateien(mods))
        Assert.Equal({"egge.zip", "maehdrescher.zip"}, nachher)
        ' Restored mods are whole archives again, still with their model entry.
        Assert.Equal("<i3D/>", Eintraege(Path.Combine(mods, "egge.zip"))("modell.i3d"))
    End Sub

    <Fact>
    Sub BackupManager_RestoringAnEmptyBackupEmptiesTheModsFolder()
        Dim full As String = Application.StartupPath & "/backup/full"
        If Directory.Exists(full) Then Directory.Delete(full, True)
        Directory.CreateDirectory(full)
        ' Zip with no entries writes an empty archive. Restoring it must leave the mods folder
        ' empty.
        Zip(Path.Combine(full, "backup_" & Date.Now.ToFileTime() & ".zip"))
        Ablauf(Sub() Starte().BackupManagerToolStripMenuItem.PerformClick(),
               WiederherstellenDerErstenZeile(),
               Box("Yes"), Box("OK"),
               Bei(Of backup_manager)(Sub(f) f.Close()))
        Assert.Empty(Dateien(mods))
    End Sub

    <Fact>
    Sub Einstellungen_MovesTheListAndRefusesAMissingFolder()
        ' A second, existing folder with one mod, to which the list must move.
        Dim anderer As String = NeuerOrdner()
        ModZip(anderer, "egge.zip")
        Dim gezeigt As String = Nothing
        Dim nachAblehnung As String = Nothing
        Ablauf(Sub()
                   Dim m As main = Starte()
                   ' The assertions after each click see the settings window's result, because the
                   ' click returns only after that window closes. The first two steps act on the
                   ' same window, since only message boxes are skipped once they have been
                   ' answered.
                   m.EinstellungenToolStripMenuItem.PerformClick()
                   Assert.Equal(mods, Einstellungen.ls_path)
                   Assert.Equal(3, m.ListView1.Items.Count)
                   m.EinstellungenToolStripMenuItem.PerformClick()
                   Assert.Equal({"egge.zip"}, Liste(m))
               End Sub,
               Bei(Of settings)(Sub(f)
                                    ' Read before changing: the window must show the saved folder
                                    ' when it opens.
                                    gezeigt = f.TextBox1.Text
                                    f.TextBox1.Text = Path.Combine(anderer, "gibt-es-nicht")
                                    f.Button2.PerformClick()
                                End Sub),
               Box("OK"),
               Bei(Of settings)(Sub(f)
                                    ' After the refusal, the saved folder is back in the text box,
                                    ' and Button3 then closes the window without saving.
                                    nachAblehnung = f.TextBox1.Text
                                    f.Button3.PerformClick()
                                End Sub),
               Bei(Of settings)(Sub(f)
                                    ' Button2 accepts an existing folder, saves it and makes main
                                    ' list it.
                                    f.TextBox1.Text = anderer
                                    f.Button2.PerformClick()
                                End Sub))
        Assert.Equal(mods, gezeigt)
        Assert.Equal(mods, nachAblehnung)
        Assert.Equal(anderer, Einstellungen.ls_path)
    End Sub

    <Fact>
    Sub Ueber_ShowsTitleAndVersion()
        Dim texte As String = Nothing
        Ablauf(Sub() Starte().AboutToolStripMenuItem.PerformClick(),
               Bei(Of About)(Sub(f)
                                 ' Both labels are read before Button1 is clicked.
                                 texte = f.Label1.Text & "|" & f.Label2.Text
                                 f.Button1.PerformClick()
                             End Sub))
        ' The expected text comes from the program's own assembly info, not from the test
        ' assembly's.
        Dim info As Microsoft.VisualBasic.ApplicationServices.AssemblyInfo = LS_2011_Modverwalter.My.MyProject.Application.Info
        Assert.Equal(info.Title & "|Version " & info.Version.ToString, texte)
    End Sub

    <Fact>
    Sub Beenden_EmptiesTheFileFolderAndEnds()
        ' The file folder under the start path, with a subfolder and a file in it, must be gone
        ' after Beenden.
        Dim datei As String = Application.StartupPath & "/file"
        Directory.CreateDirectory(datei & "/textures")
        File.WriteAllText(datei & "/modDesc.xml", "<modDesc/>")
        Ablauf(Sub()
                   Dim m As main = Starte()
                   m.BeendenToolStripMenuItem.PerformClick()
                   ' Ending may dispose main or only hide it; either one counts.
                   Assert.True(m.IsDisposed OrElse Not m.Visible)
               End Sub)
        Assert.False(Directory.Exists(datei))
    End Sub

    <Fact>
    Sub FensterSchliessen_EndsTheProgram()
        Ablauf(Sub()
                   Dim m As main = Starte()
                   ' Closing main's window directly ends the program as well: afterwards main is
                   ' disposed or no longer visible.
                   m.Close()
                   Assert.True(m.IsDisposed OrElse Not m.Visible)
               End Sub)
    End Sub
End Class
