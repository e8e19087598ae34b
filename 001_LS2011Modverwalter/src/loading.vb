' Extracts a zip archive into a target folder on a worker thread while this form shows progress.
' The caller sets archiv and folder, then shows the form. The load handler starts Timer1, and the
' timer's first tick launches DecompressData on a thread. Each tick copies labeltext into Label1.
' Once finish becomes True, the tick refreshes main and closes the form. The worker and the timer
' communicate only through the started and finish flags and labeltext.
Imports System.IO
Imports ICSharpCode.SharpZipLib.Zip.ZipConstants
Imports ICSharpCode.SharpZipLib.Zip
Imports ICSharpCode.SharpZipLib.Core

Public Class loading

    Dim started As Boolean = False
    Dim finish As Boolean = False

    Public folder As String
    Public archiv As String
    Public labeltext As String

    ''' <summary>
    ''' Returns the normalized path only if it stays inside folder; otherwise it returns Nothing and
    ''' the entry is skipped. For example, with folder C:\LS and entry "..\x.zip", the result is
    ''' C:\x.zip, which lacks the prefix C:\LS\. The trailing backslash keeps C:\LS2 from matching
    ''' C:\LS.
    ''' </summary>
    Private Function ZielPfad(ByVal name As String) As String
        Dim basis As String = Path.GetFullPath(folder & "\")
        Dim ziel As String = Path.GetFullPath(folder & "\" & name)
        If ziel.StartsWith(basis, StringComparison.OrdinalIgnoreCase) Then Return ziel
        Return Nothing
    End Function

    Sub DecompressData()
        ' Reset so the timer cannot close the form before this run ends.
        finish = False

        Dim buffer As Byte()
        Dim strmZipOutputStream As FileStream = Nothing

        Dim zipInStream As ZipInputStream = New ZipInputStream(File.OpenRead(archiv))

        Dim entry As ZipEntry
        Dim size As Integer
        Do
            entry = zipInStream.GetNextEntry()
            If Not (entry Is Nothing) Then
                Dim ziel As String = ZielPfad(entry.Name)
                If ziel Is Nothing Then Continue Do
                If Not (zipInStream.Length = 0) Then
                    labeltext = "Mods werden wiederhergestellt ..." & vbNewLine & vbNewLine & "Datei wird erstellt: " & entry.Name
                    strmZipOutputStream = File.Create(ziel, zipInStream.Length)
                    ' A VB array bound is the upper index, so the buffer holds Length + 1 bytes.
                    ' The entry is read with a single Read call.
                    buffer = New Byte(zipInStream.Length) {}
                    size = zipInStream.Read(buffer, 0, buffer.Length)
                    If size > 0 Then strmZipOutputStream.Write(buffer, 0, size)
                Else
                    ' A zero-length entry still produces an empty file.
                    strmZipOutputStream = File.Create(ziel)
                End If
                strmZipOutputStream.Close()
            End If
        Loop While Not (entry Is Nothing)
        ' Nothing when the archive had no entry to write.
        If strmZipOutputStream IsNot Nothing Then strmZipOutputStream.Close()
        zipInStream.Close()
        ' The message box is shown from the worker before finish is set, so the form stays open
        ' until the user dismisses it.
        MsgBox("Alle Mods wurden erfolgreich wiederhergestellt.", MsgBoxStyle.Information)

        finish = True
    End Sub

    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        Dim decompress As New System.Threading.Thread(AddressOf DecompressData)
        ' The started flag ensures that only the first tick launches extraction.
        If started = False Then
            decompress.Start()
            started = True
        End If

        If finish = True Then
            main.aktualisieren()
            Close()
            Timer1.Stop()
        End If

        ' Updated on every tick, because the worker changes labeltext but never touches the label
        ' itself.
        Label1.Text = labeltext
    End Sub

    Private Sub loading_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Timer1.Start()
    End Sub
End Class
