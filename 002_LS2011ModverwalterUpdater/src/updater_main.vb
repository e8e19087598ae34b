Imports System.Net
Imports System.IO
Imports Shell32
Imports System.ComponentModel
Imports System.Xml

''' <summary>
''' Downloads an update archive whose name comes from Informations.xml, shows progress, speed and
''' elapsed time, then installs it into updater_load.originalpath and offers to start the program.
''' Load reads the name into filename and starts the async download. Progress events update the bar
''' and speed. Completion empties the target folder and hands the archive to ClassUnzip, whose
''' UnzipFinishd event calls unzipFinish to delete the archive and exit. filename is shared by the
''' download, the unzip and the cleanup. Timer1 counts elapsed time on its own.
''' </summary>
Public Class updater_main
    Private WithEvents WebClient1 As New WebClient
    Dim sw As New Stopwatch
    ''' <summary>
    ''' Total bytes seen at the previous progress event, so each event can measure only the bytes
    ''' added since then.
    ''' </summary>
    Dim lastBytesReceived As Integer = 0
    Dim filename As String
    Dim seconds As Integer = 0
    Dim minits As Integer = 0
    Dim hours As Integer = 0

    Private Sub WebClient1_DownloadFileCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs) Handles WebClient1.DownloadFileCompleted
        sw.Stop()
        ' A cancel from Button2 or a failed download stops the clock and returns before anything
        ' in the target folder is deleted.
        If e.Cancelled OrElse e.Error IsNot Nothing Then
            Timer1.Stop()
            Exit Sub
        End If
        Label4.Text = "Update wird installiert ..."
        ' On Windows 7 the bar runs as a marquee; elsewhere the progressbar timer animates the bar
        ' back and forth.
        If My.Computer.Info.OSFullName.Contains("Windows 7") Then
            ProgressBar1.Style = ProgressBarStyle.Marquee
        Else
            progressbar.Start()
        End If

        Button2.Enabled = False

        ' Deletes only the files directly in the target folder, not subfolders, before the archive
        ' is unpacked there.
        Dim dir As New DirectoryInfo(updater_load.originalpath)
        Dim arr As FileInfo() = dir.GetFiles()
        For Each file As FileInfo In arr
            file.Delete()
        Next


        Dim unzip As New ClassUnzip(Application.StartupPath + "\" + filename, updater_load.originalpath)
        ' The handler is attached before UnzipNow starts, so the finish event can reach
        ' unzipFinish.
        AddHandler unzip.UnzipFinishd, AddressOf unzipFinish
        unzip.UnzipNow()

    End Sub

    Private Sub unzipFinish()
        progressbar.Stop()
        ' Removes the downloaded archive from the startup folder; the application exits whichever
        ' answer is given.
        If File.Exists(Application.StartupPath + "\" & filename) Then
            System.IO.File.Delete(Application.StartupPath + "\" & filename)
        End If
        If MsgBox("Das Update wurde erfolgreich installiert. Wollen Sie LS 2011 Modverwalter jetzt starten?", vbQuestion + vbYesNo) = vbYes Then
            Process.Start(updater_load.originalpath + "\LS 2011 Modverwalter.exe")
            Application.Exit()
        Else
            Application.Exit()
        End If
    End Sub

    ''' <summary>
    ''' Returns the first "filename" attribute found on any element and closes the reader there; if
    ''' none exists, it returns Nothing.
    ''' </summary>
    Private Function Reader() As String

        Dim fileReader As New XmlTextReader(Application.StartupPath & "\Informations.xml")
        ' With no resolver, external resources referenced by the XML are not fetched.
        fileReader.XmlResolver = Nothing
        With fileReader
            While .Read()
                Select Case .NodeType
                    Case XmlNodeType.Element
                        Console.WriteLine("Es folgt ein Element vom Typ " & .Name)
                        If .AttributeCount > 0 Then
                            While .MoveToNextAttribute()
                                If .Name = "filename" Then
                                    Reader = .Value
                                    .Close()
                                    Return Reader
                                End If
                            End While
                        End If
                    Case XmlNodeType.Text
                        Console.WriteLine("Es folgt ein Text: " & .Value)
                    Case XmlNodeType.Comment
                        Console.WriteLine("Es folgt ein Kommentar: " & .Value)
                End Select
            End While
            .Close()
        End With

    End Function

    Private Sub WebClient1_DownloadProgressChanged(ByVal sender As Object, ByVal e As System.Net.DownloadProgressChangedEventArgs) Handles WebClient1.DownloadProgressChanged
        sw.Stop()
        ' Kilobytes since the last event divided by the seconds the stopwatch ran since then, e.g.
        ' 51200 new bytes in 500 ms gives 50 / 0.5 = 100 KB/s.
        Label2.Text = "Downloadgeschwindigkeit: " & Math.Round(((e.BytesReceived - lastBytesReceived) / 1024) / (sw.ElapsedMilliseconds / 1000)) & " KB/s"
        ProgressBar1.Value = e.ProgressPercentage
        lastBytesReceived = e.BytesReceived
        Label4.Text = "Update wird heruntergeladen ..."
        ' Restarting the stopwatch makes the next reading cover only the next interval.
        sw.Reset()
        sw.Start()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        seconds = seconds + 1
        ' From 00:59:59 the next tick sets seconds to 60, then minits to 60, giving 01:00:00.
        If seconds = 60 Then
            minits = minits + 1
            seconds = 0
        End If
        If minits = 60 Then
            hours = hours + 1
            minits = 0
        End If
        Label3.Text = "Verstrichene Zeit: " & Format(hours, "00") & ":" & Format(minits, "00") & ":" & Format(seconds, "00")
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The cancel ends in DownloadFileCompleted with Cancelled set, which skips the install.
        WebClient1.CancelAsync()
        Timer1.Stop()
    End Sub
    Private Sub updater_main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        filename = Reader()
        Label1.Text = "Dateiname: " & filename
        sw.Start()
        ' The archive is saved under the same name in the startup folder, which is where the unzip
        ' and the cleanup look for it.
        WebClient1.DownloadFileAsync(New Uri("http://www.modupdates.example/LS%202011%20Modverwalter/Updater/" + filename), Application.StartupPath + "\" + filename)
    End Sub
    Sub progressbar_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles progressbar.Tick
        ' One step each tick, so that the UI thread stays free; the direction is kept between ticks.
        Static Down As Boolean = False
        ' Steps of 5 take 20 ticks per sweep, turning at 100 and at 0.
        If ProgressBar1.Value = 100 Then
            Down = True
        ElseIf ProgressBar1.Value = 0 Then
            Down = False
        End If
        If Down = False Then
            ProgressBar1.Increment(5)
        ElseIf Down = True Then
            ProgressBar1.Increment(-5)
        End If


    End Sub
End Class
