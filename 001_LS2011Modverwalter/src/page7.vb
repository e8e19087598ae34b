' Zips each file listed in the backup assistant's list into its own archive under the
' application's backup\einzeln folder, using a worker thread. Timer1 starts the progress timer and
' the worker on a tick while backup_started is false. The worker shares the current file name,
' progress count, maximum and finished flag through fields, which progress_timer copies onto the
' label and bar. Once finished is set, progress_timer calls create_finish and stops both timers.
' page7_Load must run first so that assistant is set before the worker reads it.
Imports System.IO
Imports System.Threading
Imports ICSharpCode.SharpZipLib
Imports ICSharpCode.SharpZipLib.Zip
Imports ICSharpCode.SharpZipLib.Core

Public Class page7

    Dim backup_started As Boolean = False

    Dim filenameForLabel As String = ""
    ''' <summary>
    ''' Written by the worker and read by progress_timer, so only the UI thread touches the
    ''' controls.
    ''' </summary>
    Dim ProgressBarValue As Integer = 0
    Dim ProgressBarMaxValue As Integer = 100

    Dim finished As Boolean = False

    ' The dialog that shows this page, for the worker thread, where My.Forms.backup_assistant is a new form.
    Dim assistant As backup_assistant

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Steps the label from zero to three dots, one dot per tick, then wraps around. Text that
        ' matches none of the four values is left unchanged.
        If Label1.Text = "Bitte warten Sie einen moment ..." Then
            Label1.Text = "Bitte warten Sie einen moment "
        ElseIf Label1.Text = "Bitte warten Sie einen moment " Then
            Label1.Text = "Bitte warten Sie einen moment ."
        ElseIf Label1.Text = "Bitte warten Sie einen moment ." Then
            Label1.Text = "Bitte warten Sie einen moment .."
        ElseIf Label1.Text = "Bitte warten Sie einen moment .." Then
            Label1.Text = "Bitte warten Sie einen moment ..."
        End If

        If Not backup_started Then
            ' Start progress timer
            progress_timer.Start()
            Dim backup_thread As New Thread(AddressOf Start_Backup)
            backup_thread.Start()
        End If

    End Sub

    Private Sub Start_Backup()
        ' Set at once so that later Timer1 ticks do not start another worker.
        backup_started = True

        ' Create Folders if not exists
        If Not Directory.Exists(Application.StartupPath & "\backup\einzeln") Then Directory.CreateDirectory(Application.StartupPath & "\backup\einzeln")

        ' Set Max Progress
        ProgressBarMaxValue = assistant.Backup_List.Items.Count

        ' Compress Files
        For Each item As ListViewItem In assistant.Backup_List.Items
            ' The current file time names each archive, so every listed file goes into a separate
            ' zip. Level 9 is maximum compression.
            CompressData(New FileInfo(My.Settings.ls_path & "\" & item.Text), Application.StartupPath & "\backup\einzeln\backup_" & DateTime.Now.ToFileTime & ".zip", 9)
            ProgressBarValue += 1
        Next

        finished = True
        assistant.PageVor()

    End Sub

    Public Sub CompressData(ByVal sourceFile As FileInfo, ByVal ArchivePath As String, ByVal CompressLevel As Integer)

        ' StreamUtils.Copy reads the file through this buffer in chunks.
        Dim buffer(4096) As Byte

        Dim objZipEntry As ZipEntry
        Dim strmFile As FileStream

        Dim strmZipOutputStream As ZipOutputStream

        strmZipOutputStream = New ZipOutputStream(File.Create(ArchivePath))

        ' Compression Level: 0-9
        ' 0: no(Compression)
        ' 9: maximum compression
        strmZipOutputStream.SetLevel(CompressLevel)

        ' Display backup file
        filenameForLabel = sourceFile.Name

        objZipEntry = New ZipEntry(sourceFile.Name)
        strmZipOutputStream.PutNextEntry(objZipEntry)

        ' Opens the file by its name under ls_path, and the zip entry holds only that bare name.
        strmFile = File.OpenRead(My.Settings.ls_path & "\" & sourceFile.Name)
        StreamUtils.Copy(strmFile, strmZipOutputStream, buffer)
        strmFile.Close()

        ' Closes the entry first, then the output stream, which finishes the archive and closes
        ' the file.
        strmZipOutputStream.CloseEntry()
        strmZipOutputStream.Close()

    End Sub

    Private Sub progress_timer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles progress_timer.Tick
        If ProgressBar1.Style = ProgressBarStyle.Marquee Then
            ' The bar leaves marquee style on the first tick so that Value can show the count.
            ProgressBar1.Style = ProgressBarStyle.Blocks
        End If

        filename_label.Text = "Datei: " & filenameForLabel
        ProgressBar1.Value = ProgressBarValue
        ' With 5 list items, Maximum becomes 5 and Value climbs from 0 to 5.
        If ProgressBarMaxValue <> ProgressBar1.Maximum Then ProgressBar1.Maximum = ProgressBarMaxValue

        If finished Then
            ' Close Backup Dialog
            My.Forms.backup_assistant.create_finish()

            ' Stop timers
            Timer1.Stop()
            progress_timer.Stop()
        End If
    End Sub

    Private Sub page7_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Keeps the form so the worker thread can read Backup_List and call PageVor.
        assistant = My.Forms.backup_assistant
        My.Forms.backup_assistant.button_resize()
        My.Forms.backup_assistant.Buttons_NotVisible = True

    End Sub
End Class
