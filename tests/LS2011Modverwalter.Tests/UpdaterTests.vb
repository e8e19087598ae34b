Imports System.Diagnostics
Imports System.Net
Imports System.Net.Sockets
Imports ICSharpCode.SharpZipLib.Zip

''' <summary>
''' The updater's jobs, run as a user runs them: a copy of the built programs in a scratch folder,
''' the updater started there with mono against the update server's stand-in (stubs/), whose
''' windows are found and clicked with xdotool.
''' </summary>
Public Class UpdaterTests
    Implements IDisposable

    ''' <summary>
    ''' Each field initializer calls NeuerOrdner, so every test instance gets its own install folder
    ''' and server folder. The updater's folder sits inside the install folder.
    ''' </summary>
    ReadOnly app As String = Path.Combine(NeuerOrdner(), "app")
    ReadOnly updater As String = Path.Combine(app, "Updater")
    ReadOnly server As String = NeuerOrdner()
    ReadOnly proxy As String
    ''' <summary>
    ''' Every process started through Starte is recorded here, so that Dispose can kill any that are
    ''' still running.
    ''' </summary>
    ReadOnly gestartet As New List(Of Process)

    Sub New()
        Dim bin As String = Application.StartupPath
        Directory.CreateDirectory(updater)
        ' Copies the built updater into the scratch install folder. Each .dll also goes beside the
        ' mod manager's exe, and Biete later zips those top-level files as the update's content.
        For Each datei As String In Directory.GetFiles(Path.Combine(bin, "Updater"))
            File.Copy(datei, Path.Combine(updater, Path.GetFileName(datei)))
            If datei.EndsWith(".dll") Then File.Copy(datei, Path.Combine(app, Path.GetFileName(datei)))
        Next
        File.Copy(Path.Combine(bin, "LS 2011 Modverwalter.exe"), Path.Combine(app, "LS 2011 Modverwalter.exe"))
        ' alt.txt marks the old install. The update test expects it to vanish, and the no-update
        ' test expects it to remain.
        File.WriteAllText(Path.Combine(app, "alt.txt"), "1.0.0.0")

        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Dim port As Integer = CType(listener.LocalEndpoint, IPEndPoint).Port
        listener.Stop()
        proxy = "http://127.0.0.1:" & port
        ' The stand-in says its first line once it listens.
        Starte(Path.Combine(bin, "UpdateServer.exe"), port & " """ & server & """").StandardOutput.ReadLine()
    End Sub

    ''' <summary>Serves an update of the given version: the mod manager's files and neu.txt.</summary>
    Sub Biete(ByVal version As String)
        Dim ordner As String = Path.Combine(server, "LS 2011 Modverwalter")
        Directory.CreateDirectory(Path.Combine(ordner, "Updater"))
        File.WriteAllText(Path.Combine(ordner, "Informations.xml"), "<update version=""" & version & """ filename=""update.zip"" />")
        Dim inhalt As String = NeuerOrdner()
        ' The update's content is the install's top-level files without alt.txt, plus neu.txt,
        ' which holds the version.
        For Each datei As String In Directory.GetFiles(app)
            If Not datei.EndsWith("alt.txt") Then File.Copy(datei, Path.Combine(inhalt, Path.GetFileName(datei)))
        Next
        File.WriteAllText(Path.Combine(inhalt, "neu.txt"), version)
        ' Recurse is False, so only the files directly in the folder are zipped.
        Call New FastZip().CreateZip(Path.Combine(ordner, "Updater", "update.zip"), inhalt, False, Nothing)
    End Sub

    Function Starte(ByVal exe As String, ByVal argumente As String) As Process
        Dim info As New ProcessStartInfo("mono", """" & exe & """ " & argumente) With {.UseShellExecute = False, .RedirectStandardOutput = True, .WorkingDirectory = Path.GetDirectoryName(exe)}
        info.EnvironmentVariables("http_proxy") = proxy
        ' Mono path mapping lets paths resolve whatever their letter case.
        info.EnvironmentVariables("MONO_IOMAP") = "all"
        Dim prozess As Process = Process.Start(info)
        gestartet.Add(prozess)
        Return prozess
    End Function

    Function StarteUpdater(ByVal argumente As String) As Process
        Return Starte(Path.Combine(updater, "LS 2011 Modverwalter Updater.exe"), argumente)
    End Function

    ''' <summary>Waits for the visible window so named and, if asked, clicks it.</summary>
    Shared Sub Fenster(ByVal name As String, Optional ByVal klicken As Boolean = False)
        ' timeout stops xdotool after 20 seconds. --sync waits until a visible window's name
        ' matches the pattern. When clicking, the mouse moves to 10,10 inside the first match and
        ' presses button 1.
        Dim befehl As String = "20 xdotool search --sync --onlyvisible --name """ & name & """" & If(klicken, " mousemove --window %1 10 10 click 1", "")
        Dim xdotool As Process = Process.Start(New ProcessStartInfo("timeout", befehl) With {.UseShellExecute = False})
        xdotool.WaitForExit()
        ' A timeout or a failed search gives a nonzero exit code, which fails the test.
        Assert.True(xdotool.ExitCode = 0, "Kein Fenster " & name)
    End Sub

    ''' <summary>The processes whose command line holds every one of the given parts.</summary>
    Shared Function Prozesse(ParamArray teile() As String) As Integer()
        ' The numeric directories in /proc are the process ids.
        Return Directory.GetDirectories("/proc").Select(Function(d) Path.GetFileName(d)).Where(Function(n) n.All(AddressOf Char.IsDigit)).Where(
            Function(pid)
                Try
                    ' cmdline separates arguments with NUL characters. Turning them into spaces
                    ' lets one part match within any argument.
                    Dim zeile As String = File.ReadAllText("/proc/" & pid & "/cmdline").Replace(vbNullChar, " ")
                    Return teile.All(Function(t) zeile.Contains(t))
                Catch ex As IOException
                    Return False
                End Try
            End Function).Select(Function(pid) CInt(pid)).ToArray()
    End Function

    <Fact>
    Sub Pruefen_WithoutAVersionEnds()
        ' With an empty argument, the updater must exit by itself within 20 seconds.
        Assert.True(StarteUpdater("").WaitForExit(20000))
    End Sub

    <Fact>
    Sub Pruefen_NoNewerVersionSaysSoAndSchliessenEnds()
        ' The offered version equals the version passed, so there is nothing newer.
        Biete("1.0.0.0")
        Dim prozess As Process = StarteUpdater("-1.0.0.0")
        Fenster("^Es sind keine neuen Updates")
        ' "^Schlie" matches the Schließen button without having to spell the ß.
        Fenster("^Schlie", klicken:=True)
        Assert.True(prozess.WaitForExit(10000))
        Assert.True(File.Exists(Path.Combine(app, "alt.txt")))
    End Sub

    <Fact>
    Sub Update_ReplacesTheModManagerAndStartsIt()
        Biete("1.0.0.1")
        StarteUpdater("-1.0.0.0")
        Warte(Function() File.Exists(Path.Combine(app, "neu.txt")))
        Assert.False(File.Exists(Path.Combine(app, "alt.txt")))
        Assert.True(File.Exists(Path.Combine(app, "LS 2011 Modverwalter.exe")))
        ' The downloaded zip must not be left behind in the updater's folder.
        Assert.False(File.Exists(Path.Combine(updater, "update.zip")))
        ' Answering Yes should start the replaced mod manager from the install folder.
        Fenster("^Yes$", klicken:=True)
        Warte(Function() Prozesse(app, "LS 2011 Modverwalter.exe").Any())
    End Sub

    <Fact>
    Sub AufUpdatesUeberpruefen_StartsTheUpdaterWithTheRunningVersion()
        Dim bin As String = Application.StartupPath
        ' Deleted first, so that the check further down shows the run wrote this file again.
        File.Delete(Path.Combine(bin, "Updater", "Informations.xml"))
        Biete("1.0.0.0")
        ' Set on this process so the updater started by the mod manager inherits them.
        Environment.SetEnvironmentVariable("http_proxy", proxy)
        Environment.SetEnvironmentVariable("MONO_PATH", Path.Combine(bin, "Updater"))
        Ablauf(Sub()
                   LS_2011_Modverwalter.My.MySettings.Default.ls_path = server
                   LS_2011_Modverwalter.My.MyProject.Forms.main.AufUpdatesÜberprüfenToolStripMenuItem.PerformClick()
               End Sub)
        Warte(Function() Prozesse("Updater.exe", "-1.0.0.0").Any())
        Fenster("^Es sind keine neuen Updates")
        Assert.True(File.Exists(Path.Combine(bin, "Updater", "Informations.xml")))
        ' These updater processes are neither in gestartet nor under the install folder, so
        ' Dispose would not stop them.
        For Each pid As Integer In Prozesse("Updater.exe", "-1.0.0.0")
            Process.GetProcessById(pid).Kill()
        Next
    End Sub

    Sub Dispose() Implements IDisposable.Dispose
        ' Also catches processes started indirectly, such as the mod manager launched by the
        ' updater.
        For Each pid As Integer In Prozesse(app)
            Process.GetProcessById(pid).Kill()
        Next
        ' Only processes still running are killed.
        For Each prozess As Process In gestartet.Where(Function(p) Not p.HasExited)
            prozess.Kill()
        Next
    End Sub
End Class
