Imports System.IO
Imports System.Xml
Imports System.Net

Public Class updater_load
    Dim aktuellVersion As String
    Dim fileVersion As String
    Dim downloadstarted As Boolean = False
    Public originalpath As String
    Private WithEvents WebClient1 As New WebClient

#Region "Load"
    Private Sub updater_load_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Button1.Enabled = False
        ' Deleting any leftover copy makes Reader see only the file fetched by this run's
        ' download.
        If File.Exists(Application.StartupPath & "\Informations.xml") Then
            File.Delete(Application.StartupPath & "\Informations.xml")
        End If
        Label1.Text = "LS 2011 Modverwalter sucht nach neuen Updates ..."

        Dim argsArray() As String
        Dim arg As String

        argsArray = Environment.GetCommandLineArgs()

        ' An argument that holds both a dash and a dot, such as "-1.2.0", is taken as the
        ' installed version "1.2.0" once its first character is removed; if several match, the
        ' last one wins.
        For Each arg In argsArray
            If arg.Contains("-") And arg.Contains(".") Then
                arg = arg.Remove(0, 1)
                aktuellVersion = arg
            End If
        Next

        ' Drops the last seven characters of the startup folder, so "C:\Mod\abcdefg" becomes
        ' "C:\Mod\".
        originalpath = (Application.StartupPath).Remove(Application.StartupPath.Length - 7)
        Timer1.Start()
    End Sub
#End Region

#Region "Timer"
    ''' <summary>
    ''' Each tick advances one step: with no version argument the application quits; until
    ''' fileVersion is set, the first tick starts the download and later ticks wait; once the
    ''' completion handler sets fileVersion, the versions are compared and the timer stops.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' In Visual Basic, a string that was never assigned compares equal to "", so a missing
        ' argument ends up here.
        If aktuellVersion = "" Then
            Application.Exit()
        ElseIf fileVersion = "" Then
            If downloadstarted = True Then
            Exit Sub
            Else
                downloadstarted = True
                WebClient1.DownloadFileAsync(New System.Uri("http://updates.example/LS%202011%20Modverwalter/Informations.xml"), Application.StartupPath & "\Informations.xml")
            End If
        Else
            ' This is a character-by-character string comparison, not a numeric one.
            If fileVersion > aktuellVersion Then
                Label1.Text = "Es sind neue Updates verfügbar."
                Dim process As Process
                ' Every running process with this name is ended before updater_main is shown.
                For Each process In Process.GetProcessesByName("LS 2011 Modverwalter")
                    process.Kill()
                Next
                updater_main.Show()
                Me.Hide()
                Timer1.Stop()
                progressbar.Stop()
            Else
                Label1.Text = "Es sind keine neuen Updates verfügbar."
                Button1.Enabled = True

            End If
            progressbar.Stop()
            Timer1.Stop()
        End If
    End Sub
#End Region

#Region "Read Xml"
    ''' <summary>
    ''' Returns the value of the first "version" attribute on any element, in document order, and
    ''' closes the reader; other nodes are only written to the console, and if no such attribute
    ''' exists the function returns Nothing.
    ''' </summary>
    Private Function Reader() As String
        Dim r As XmlReader = New XmlTextReader(Application.StartupPath & "\Informations.xml") With {.XmlResolver = Nothing}
        With r
            While .Read()
                Select Case .NodeType
                    Case XmlNodeType.Element
                        Console.WriteLine("Es folgt ein Element vom Typ " & .Name)
                        If .AttributeCount > 0 Then
                            While .MoveToNextAttribute()
                                If .Name = "version" Then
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
#End Region

#Region "Progress"
    ''' <summary>
    ''' Moves the bar by 5 every 100 ms, reversing direction at 100 and again at 0.
    ''' </summary>
    Private Sub progressbar_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles progressbar.Tick
        Dim back As Boolean = False

        While (True)
            System.Threading.Thread.Sleep(100)

            If ProgressBar1.Value = 100 Then
                back = True
            ElseIf ProgressBar1.Value = 0 Then
                back = False
            End If

            If back = False Then
                ProgressBar1.Increment(5)
            ElseIf back = True Then
                ProgressBar1.Increment(-5)
            End If
        End While
    End Sub
#End Region

#Region "Download Completed"
    Private Sub WebClient1_DownloadFileCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs) Handles WebClient1.DownloadFileCompleted
        ' Once fileVersion has a value, the next timer tick takes the comparison branch.
        fileVersion = Reader()
    End Sub
#End Region

#Region "Clicks"
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Application.Exit()
    End Sub
#End Region
End Class
