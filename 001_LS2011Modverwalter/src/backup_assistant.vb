Public Class backup_assistant

    ''' <summary>
    ''' The page shown in Panel1: 0 is Backup_List, 1 is page7, which does the backup.
    ''' </summary>
    Dim seite As Integer = 0

    Private Sub backup_assistant_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        For Each datei As IO.FileInfo In New IO.DirectoryInfo(My.Settings.ls_path).GetFiles()
            Backup_List.Items.Add(datei.Name)
        Next
    End Sub

    ''' <summary>
    ''' Goes to the next page; page7 is the last one.
    ''' </summary>
    Public Sub PageVor()
        seite += 1
        If seite = 1 Then
            Panel1.Controls.Clear()
            Panel1.Controls.Add(New page7)
        End If
    End Sub

    Public Sub create_finish()
        Close()
    End Sub

    ''' <summary>
    ''' A closed assistant is disposed, so that the next one starts again on the first page.
    ''' </summary>
    Private Sub backup_assistant_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dispose()
    End Sub

    ''' <summary>
    ''' Lays the buttons out under the current page.
    ''' </summary>
    Public Sub button_resize()
        Panel1.Size = Panel1.Controls(0).Size
        Button2.Location = New Point(Panel1.Right - Button2.Width - 12, Panel1.Bottom + 6)
        Button1.Location = New Point(Button2.Left - Button1.Width - 6, Button2.Top)
        ClientSize = New Size(Panel1.Right, Button2.Bottom + 12)
    End Sub

    Public WriteOnly Property Buttons_NotVisible() As Boolean
        Set(ByVal value As Boolean)
            Button1.Visible = Not value
            Button2.Visible = Not value
        End Set
    End Property

    ''' <summary>
    ''' Weiter keeps only the checked mods and goes on to the backup.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If Backup_List.CheckedItems.Count = 0 Then
            MsgBox("Bitte wählen Sie mindestens einen Mod aus.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        For i As Integer = Backup_List.Items.Count - 1 To 0 Step -1
            If Not Backup_List.Items(i).Checked Then Backup_List.Items.RemoveAt(i)
        Next
        PageVor()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Close()
    End Sub
End Class
