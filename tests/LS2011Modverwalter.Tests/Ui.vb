Imports System.Collections
Imports System.IO.Compression
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the programs' forms as a user does, on one UI thread; a timer acts on the windows
''' that the code opens.
''' </summary>
Module Ui

    ' Mono's Windows Forms timers tick only on the first thread that used them, so every run
    ' goes to one UI thread, which takes the runs from this queue.
    ReadOnly auftraege As New Concurrent.BlockingCollection(Of Action)
    ReadOnly uiThread As Thread = StarteUiThread()

    Function StarteUiThread() As Thread
        Dim t As New Thread(Sub()
                                For Each auftrag As Action In auftraege.GetConsumingEnumerable()
                                    auftrag()
                                Next
                            End Sub) With {.IsBackground = True}
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        Return t
    End Function

    Class Schritt
        Public FormName As String
        Public Aktion As Action(Of Form)
    End Class

    ''' <summary>A step on the first visible form of type T.</summary>
    Function Bei(Of T As Form)(ByVal aktion As Action(Of T)) As Schritt
        Return New Schritt With {.FormName = GetType(T).Name, .Aktion = Sub(f) aktion(CType(f, T))}
    End Function

    ''' <summary>A message box, answered with the button of that text (Mono's Yes, No, OK).</summary>
    Function Box(ByVal knopf As String) As Schritt
        Return New Schritt With {.FormName = "MessageBoxForm", .Aktion = Sub(f) f.Controls.OfType(Of Button)().First(Function(b) b.Text = knopf).PerformClick()}
    End Function

    ''' <summary>
    ''' Runs body on the UI thread while the steps are done in order, each once its form is
    ''' open; fails unless body ends and every step was done.
    ''' </summary>
    Sub Ablauf(ByVal body As Action, ParamArray schritte() As Schritt)
        Dim fehler As Exception = Nothing
        Dim erledigt As Integer = 0
        Dim zuletzt As Form = Nothing
        Dim fertig As New ManualResetEventSlim
        auftraege.Add(
            Sub()
                Dim timer As New System.Windows.Forms.Timer With {.Interval = 200}
                Dim bis As Date = Date.Now.AddSeconds(30)
                AddHandler timer.Tick,
                    Sub()
                        ' A step that never comes would leave a dialog open: close them all.
                        If Date.Now > bis Then
                            For Each offen As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                offen.BeginInvoke(New MethodInvoker(AddressOf offen.Close))
                            Next
                        End If
                        If erledigt >= schritte.Length Then Return
                        Dim schritt As Schritt = schritte(erledigt)
                        Dim f As Form = Application.OpenForms.Cast(Of Form)().ToArray().FirstOrDefault(Function(x) x.GetType().Name = schritt.FormName AndAlso x.Visible AndAlso x IsNot zuletzt)
                        If f Is Nothing Then Return
                        erledigt += 1
                        ' A message box may still show while it closes; the next one is a new form.
                        If schritt.FormName = "MessageBoxForm" Then zuletzt = f
                        f.BeginInvoke(New MethodInvoker(
                            Sub()
                                Try
                                    schritt.Aktion(f)
                                Catch ex As Exception
                                    fehler = ex
                                End Try
                            End Sub))
                    End Sub
                timer.Start()
                Dim ausnahme As ThreadExceptionEventHandler = Sub(sender, e) fehler = e.Exception
                AddHandler Application.ThreadException, ausnahme
                Try
                    body()
                Catch ex As Exception
                    fehler = ex
                End Try
                timer.Stop()
                RemoveHandler Application.ThreadException, ausnahme
                Schliesse()
                fertig.Set()
            End Sub)
        Assert.True(fertig.Wait(60000), "Der Ablauf endet nicht.")
        If fehler IsNot Nothing Then Throw New Exception("Der Ablauf scheitert.", fehler)
        Assert.Equal(schritte.Length, erledigt)
    End Sub

    ''' <summary>Disposes the forms that a run left, so that the next run gets new ones.</summary>
    Sub Schliesse()
        For Each f As Form In Application.OpenForms.Cast(Of Form)().Where(Function(x) Not x.InvokeRequired).ToArray()
            f.Dispose()
        Next
        With LS_2011_Modverwalter.My.MyProject.Forms
            .main = Nothing
            .modverwalter_load = Nothing
            .settings = Nothing
            .About = Nothing
            .backup_assistant = Nothing
            .backup_manager = Nothing
            .loading = Nothing
            .modverwaltung_mod_edit = Nothing
        End With
    End Sub

    ''' <summary>Waits, on the UI thread pumping its messages, until the condition holds; fails after 20 s.</summary>
    Sub Warte(ByVal bedingung As Func(Of Boolean))
        Dim bis As Date = Date.Now.AddSeconds(20)
        Do Until bedingung()
            Assert.True(Date.Now < bis, "Die Bedingung tritt nicht ein.")
            If Thread.CurrentThread Is uiThread Then Application.DoEvents()
            Thread.Sleep(50)
        Loop
    End Sub

    ''' <summary>A new empty folder under the temp folder; its name has no "-", which the updater would take for a version.</summary>
    Function NeuerOrdner() As String
        Dim ordner As String = Path.Combine(Path.GetTempPath(), "ls2011_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(ordner)
        Return ordner
    End Function

    ''' <summary>Writes a zip archive of the given entries (name, text).</summary>
    Function Zip(ByVal pfad As String, ParamArray eintraege() As String) As String
        Using archiv As New ZipArchive(File.Create(pfad), ZipArchiveMode.Create)
            For i As Integer = 0 To eintraege.Length - 1 Step 2
                Using schreiber As New StreamWriter(archiv.CreateEntry(eintraege(i)).Open())
                    schreiber.Write(eintraege(i + 1))
                End Using
            Next
        End Using
        Return pfad
    End Function

    ''' <summary>A mod archive as the game has them: modDesc.xml and a model.</summary>
    Function ModZip(ByVal ordner As String, ByVal name As String) As String
        Return Zip(Path.Combine(ordner, name), "modDesc.xml", "<modDesc><title>" & name & "</title></modDesc>", "modell.i3d", "<i3D/>")
    End Function

    ''' <summary>The names and texts of an archive's entries.</summary>
    Function Eintraege(ByVal pfad As String) As Dictionary(Of String, String)
        Using archiv As New ZipArchive(File.OpenRead(pfad))
            Return archiv.Entries.ToDictionary(Function(e) e.FullName, Function(e) New StreamReader(e.Open()).ReadToEnd())
        End Using
    End Function
End Module
